' Saves the record shown on the form into TabellaAnagrafiche when the Salva button is clicked.
' Input is checked first. Any failed check shows a message, moves focus to the field and leaves
' with nothing written. Several fields are then rewritten in place on the form. A lookup by Indice
' decides between an UPDATE that sets every column and an INSERT whose column list and value list
' follow the same order. Both are built as one SQL string in g_Comando and run on ConnessioneDB.
' After the write come the image and destination saves, the log entry, a reload of the name combo
' and a reset of the form's flags, with a cloud step wrapped around the whole sequence when
' g_ArchivioinCloud is set.
Imports System.Data.OleDb

Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters. All checks and confirmations come before anything is written, so
    ''' leaving early through Exit Sub changes nothing in the database. The in-place rewrites of
    ''' RagioneSociale, CodiceUfficio, the collection charges, the withholding fields and Sconto1
    ''' happen before the SQL is built, so the stored values are the rewritten ones, not what the
    ''' user typed.
    ''' </summary>
    Private Sub Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva.Click
        ' One command object is used for three statements in turn: the lookup by Indice, the
        ' UPDATE or INSERT, and, after an insert, the identity query.
        Dim Comando As New OleDbCommand
        Dim ReadDestinazioni As OleDbDataReader, ReadInsertNewId As OleDbDataReader
        'CONTROLLO SE SIA STATA SELEZIONATA UNA TIPOLOGIA DI ANAGRAFICA
        If TipologiaSelezionata() = False Then MsgBox("Selezionare almeno una tipologia!", MsgBoxStyle.Critical) : Exit Sub
        'CONTROLLO IL CODICE ANAGRAFICA
        If Codice.Text = "" Then MsgBox("Valorizzare il codice anagrafica!", MsgBoxStyle.Critical) : Codice.Focus() : Exit Sub
        'CONTROLLO LA RAGIONE SOCIALE/COGNOME
        If Trim(RagioneSociale.Text) = "" And Trim(Cognome.Text) = "" Then MsgBox("Valorizzare i campi obbligatori!", MsgBoxStyle.Critical) : RagioneSociale.Focus() : Exit Sub
        'CONTROLLO LA CORRETTEZZA DELLA DATA DI NASCITA
        If DataNascita.Text <> "" Then
            ' An empty birth date is allowed and is stored as NULL. A non-empty one must pass
            ' IsDateCris, the same test that picks between a date literal and NULL when the SQL is
            ' built.
            If FunzioniGenerali.IsDateCris(DataNascita.Text) = False Then MsgBox("Data di nascita non corretta!", MsgBoxStyle.Critical) : DataNascita.Focus() : Exit Sub
        End If
        'CONTROLLO CHE IL CODICE DESTINATARIO SIA CORRETTO
        If (PubblicaAmministrazione.Checked = True Or AziendaPrivata.Checked = True) And CodiceUfficio.Text.Length <> 0 Then
            ' The office code is checked only for a public administration or a private company,
            ' and only when it is not empty. Its trimmed length must equal the box's MaxLength
            ' exactly. For example, with a MaxLength of 7, a 5-character code is rejected. An
            ' empty code is allowed here and may be filled in automatically further down.
            If Trim(CodiceUfficio.Text).Length <> CodiceUfficio.MaxLength Then MsgBox("Valorizzare correttamente il codice destinatario!", MsgBoxStyle.Critical) : CodiceUfficio.Focus() : Exit Sub
        End If
        'CONTROLLO LA CORRETTEZZA DELL'EMAIL PEC
        If Trim(PEC.Text) <> "" Then
            ' The PEC address is checked only when it holds more than blanks. An empty PEC is
            ' saved as empty.
            If FunzioniGenerali.FormatoEmailCorretto(PEC.Text) = False Then MsgBox("Indirizzo PEC non valido!", MsgBoxStyle.Critical) : PEC.Focus() : Exit Sub
        End If
        'VERIFICO SE VENGONO VALORIZZATI CORRETTAMENTE I CAMPI "COGNOME" E/O "NOME" NEL CASO DI UTILIZZO PER LA FATTURAZIONE ELETTRONICA (UTENTE PRIVATO)
        If UtentePrivato.Checked = True Then
            ' This test reads the untrimmed text, so a field that holds only spaces passes it.
            If Cognome.Text = "" Or Nome.Text = "" Then
                MsgBox("I campi ""Cognome"" e ""Nome"" sono obbligatori se si seleziona la tipologia ""Utente privato"" per la fatturazione elettronica!", MsgBoxStyle.Critical)
                ' Focus goes to the first missing field: Cognome if it is empty, otherwise Nome.
                If Cognome.Text = "" Then Cognome.Focus() Else Nome.Focus()
                Exit Sub
            End If
        End If
        'VERIFICO SE MODIFICARE I DATI DELL'ANAGRAFICA SELEZIONATA OPPURE CREARNE UNO NUOVO(DOPO SELEZIONE DA APPOSITA COMBOBOX)
        If AttenzioneAnagraficaEsistente.Visible = True Then
            ' DefaultButton2 makes No the default answer, so pressing Enter cancels the save
            ' before any field has been changed.
            If MsgBox("Attenzione, verrà creata una nuova scheda anagrafica, continuare?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        'SE LA RAGIONE SOCIALE DELLE PERSONE FISICHE E' VUOTA ALLORA SCRIVO COGNOME DOPO EVENTUALE NOME
        If Trim(RagioneSociale.Text) = "" Then
            ' The flag is held True only while RagioneSociale is written by code below, and it is
            ' set back to False right after.
            NonFareSelectChangeRagioneSociale = True
            If Cognome.Text = "" Or Nome.Text = "" Then
                RagioneSociale.Text = Cognome.Text & Nome.Text
            Else
                RagioneSociale.Text = Cognome.Text & " " & Nome.Text
            End If
            NonFareSelectChangeRagioneSociale = False
        End If
        'SE IL DESTINATARIO E' VUOTO SI METTE UNA SERIE DI 7 ZERI AUTOMATICAMENTE SE ITALIANA ALTRIMENTI 7 X
        If (AziendaPrivata.Checked = True Or UtentePrivato.Checked = True) And Trim(CodiceUfficio.Text) = "" Then
            ' The comparison is case-insensitive on trimmed text. A blank Stato, "it", "ITALIA" or
            ' "Italiana" gives seven zeros, while "FR" gives seven X. Public administrations are
            ' not covered, so their empty code stays empty.
            If Trim(Stato.Text) = "" Or UCase(Trim(Stato.Text)) = UCase("IT") Or UCase(Trim(Stato.Text)) = UCase("Italia") Or UCase(Trim(Stato.Text)) = UCase("Italiana") Then
                CodiceUfficio.Text = "0000000"
            Else
                CodiceUfficio.Text = "XXXXXXX"
            End If
        End If
        'PULISCO LE SPESE DI INCASSO INUTILI
        If (Trim(DescrizioneSpese.Text) <> "" Or IvaSpese.Text <> "" Or FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text) <> 0) Then
            ' The collection charges are kept only when description, VAT and a non-zero amount are
            ' all present. If any one is set but another is missing, all three are cleared. For
            ' example, "Spese incasso" with an empty VAT and amount 2 ends up fully blank.
            If (Trim(DescrizioneSpese.Text) = "" Or IvaSpese.Text = "" Or FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text) = 0) Then DescrizioneSpese.Text = "" : IvaSpese.Text = "" : ImportoSpese.Text = ""
        End If
        'PULISCO LA RITENUTA D'ACCONTO INUTILE
        If (FunzioniGenerali.ConvertiInNumero(RitenutaAcconto.Text) = 0 Or FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloRitenuta.Text) = 0) Then RitenutaAcconto.Text = "" : PercentualeCalcoloRitenuta.Text = "" : ApplicaRitenutaATutteLeRighe.Checked = False
        'CONTROLLO L'ESISTENZA DEL CODICE ANAGRAFICA

        If EsistenzaCodice(CLng(Val(Indice.Text)), Codice.Text) = True Then Exit Sub

        'AGGIORNO IL VALORE DELLO SCONTO/MAGGIORAZIONE SEMPRE LO STESSO CON LA CONVERSIONE DEI PERCENTUALI E LA VALIDAZIONE DEL FORMATO
        Sconto1.Text = FunzioniGenerali.CalcolaValorePercentualeDaTesto(ScontoTEXT.Text)

        ' A non-zero Indice means a record already loaded on the form, so only edits ask for this
        ' confirmation. A new record, whose Indice is 0 or empty, is saved without asking.
        ' NoMSGConfermaOperazione skips the question.
        If Val(Indice.Text) <> 0 Then
            If NoMSGConfermaOperazione = False Then
                If MsgBox("Attenzione, salvare le modifiche apportate alla scheda anagrafica selezionata?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
        End If
        'CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD ===
        If g_ArchivioinCloud = True Then
            'SEMAFORO ROSSO
            Semaforo("Rosso")
            'SCARICO DEI DATI SUL SERVER REMOTO
            BackgroundWorker1.RunWorkerAsync()
        End If
        'CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD ===
        AnagraficaCreata = False
        ' Both flags are cleared here. Exactly one of them is set again by the UPDATE or INSERT
        ' branch, and they later choose the log text and whether the new Indice is read back.
        AnagraficaModificata = False

        ' The presence of a row with this Indice, not the value of the Indice alone, picks UPDATE
        ' or INSERT. Val of an empty or non-numeric Indice gives 0, and with no row at 0 the
        ' record is inserted.
        g_Comando = "Select Indice from TabellaAnagrafiche where indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ReadDestinazioni = Comando.ExecuteReader
        ' Rows found means an edit of the existing record, so every column is overwritten with the
        ' current form values. Fields left empty on the form become empty strings or NULL, not
        ' "unchanged".
        If ReadDestinazioni.HasRows = True Then
            'MODIFICO DATI SE VALORIZZATO IL CAMPO CODICE
            g_Comando = "UPDATE TabellaAnagrafiche SET "
            ' Boolean.GetHashCode gives 1 for True and 0 for False, so check boxes are written as
            ' the literal numbers 1 or 0.
            g_Comando = g_Comando & "Attiva = " & Attiva.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "Cliente = " & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(0).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "Fornitore = " & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(1).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "Vettore = " & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(2).Cells.Item(1).Value) & ", "
            ' Code, name, address, postal code, municipality, province, VAT number and tax code
            ' are trimmed before saving. The remaining text fields are saved as typed.
            g_Comando = g_Comando & "Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "', "
            g_Comando = g_Comando & "RagioneSociale = '" & FunzioniGenerali.ConvertiInStringa(Trim(RagioneSociale.Text)) & "', "
            g_Comando = g_Comando & "Cognome = '" & FunzioniGenerali.ConvertiInStringa(Trim(Cognome.Text)) & "', "
            g_Comando = g_Comando & "Nome = '" & FunzioniGenerali.ConvertiInStringa(Trim(Nome.Text)) & "', "
            g_Comando = g_Comando & "Indirizzo = '" & FunzioniGenerali.ConvertiInStringa(Trim(Indirizzo.Text)) & "', "
            g_Comando = g_Comando & "Cap = '" & FunzioniGenerali.ConvertiInStringa(Trim(Cap.Text)) & "', "
            g_Comando = g_Comando & "Comune = '" & FunzioniGenerali.ConvertiInStringa(Trim(Comune.Text)) & "', "
            g_Comando = g_Comando & "Provincia = '" & FunzioniGenerali.ConvertiInStringa(Trim(Provincia.Text)) & "', "
            g_Comando = g_Comando & "PartitaIva = '" & FunzioniGenerali.ConvertiInStringa(Trim(PartitaIva.Text)) & "', "
            g_Comando = g_Comando & "CodiceFiscale = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceFiscale.Text)) & "', "
            g_Comando = g_Comando & "NumeroIscrizioneAlbo = '" & FunzioniGenerali.ConvertiInStringa(NumeroIscrizioneAlbo.Text) & "', "
            g_Comando = g_Comando & "NumeroRea = '" & FunzioniGenerali.ConvertiInStringa(NumeroRea.Text) & "', "
            g_Comando = g_Comando & "Stato = '" & FunzioniGenerali.ConvertiInStringa(Stato.Text) & "', "
            ' The date goes into the SQL as the string form of the Date that DateValue returns,
            ' formatted by the current culture.
            If FunzioniGenerali.IsDateCris(DataNascita.Text) = True Then
                ' The value is quoted as text and, unlike the text fields around it, is not passed
                ' through ConvertiInStringa.
                g_Comando = g_Comando & "DataNascita = '" & DateValue(DataNascita.Text) & "', "
            Else
                g_Comando = g_Comando & "DataNascita = NULL, "
            End If
            g_Comando = g_Comando & "LuogoNascita = '" & FunzioniGenerali.ConvertiInStringa(LuogoNascita.Text) & "', "
            g_Comando = g_Comando & "StatoNascita = '" & FunzioniGenerali.ConvertiInStringa(StatoNascita.Text) & "', "
            g_Comando = g_Comando & "RiferimentoPersona = '" & FunzioniGenerali.ConvertiInStringa(RiferimentoPersona.Text) & "', "
            g_Comando = g_Comando & "TelefonoCasa = '" & FunzioniGenerali.ConvertiInStringa(TelefonoCasa.Text) & "', "
            g_Comando = g_Comando & "TelefonoUfficio = '" & FunzioniGenerali.ConvertiInStringa(TelefonoUfficio.Text) & "', "
            g_Comando = g_Comando & "CellularePrivato = '" & FunzioniGenerali.ConvertiInStringa(CellularePrivato.Text) & "', "
            g_Comando = g_Comando & "CellulareUfficio = '" & FunzioniGenerali.ConvertiInStringa(CellulareUfficio.Text) & "', "
            g_Comando = g_Comando & "Fax = '" & FunzioniGenerali.ConvertiInStringa(Fax.Text) & "', "
            g_Comando = g_Comando & "Email1 = '" & FunzioniGenerali.ConvertiInStringa(Email1.Text) & "', "
            g_Comando = g_Comando & "PredefinitoEmail1 = " & FunzioniGenerali.ConvertiTrueFalse(PredefinitoEmail1.Checked) & ", "
            g_Comando = g_Comando & "Email2 = '" & FunzioniGenerali.ConvertiInStringa(Email2.Text) & "', "
            g_Comando = g_Comando & "PredefinitoEmail2 = " & FunzioniGenerali.ConvertiTrueFalse(PredefinitoEmail2.Checked) & ", "
            g_Comando = g_Comando & "SitoWeb1 = '" & FunzioniGenerali.ConvertiInStringa(SitoWeb1.Text) & "', "
            g_Comando = g_Comando & "PredefinitoSitoWeb1 = " & FunzioniGenerali.ConvertiTrueFalse(PredefinitoSitoWeb1.Checked) & ", "
            g_Comando = g_Comando & "SitoWeb2 = '" & FunzioniGenerali.ConvertiInStringa(SitoWeb2.Text) & "', "
            g_Comando = g_Comando & "PredefinitoSitoWeb2 = " & FunzioniGenerali.ConvertiTrueFalse(PredefinitoSitoWeb2.Checked) & ", "
            g_Comando = g_Comando & "[Note] = '" & FunzioniGenerali.ConvertiInStringa(Note.Text) & "', "
            g_Comando = g_Comando & "Maschio = " & Maschio.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "Femmina = " & Femmina.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "ImmagineAnagrafica = " & ImmagineAnagrafica.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "Campo1 = '" & FunzioniGenerali.ConvertiInStringa(Campo1.Text) & "', "
            g_Comando = g_Comando & "Campo2 = '" & FunzioniGenerali.ConvertiInStringa(Campo2.Text) & "', "
            g_Comando = g_Comando & "Campo3 = '" & FunzioniGenerali.ConvertiInStringa(Campo3.Text) & "', "
            g_Comando = g_Comando & "Campo4 = '" & FunzioniGenerali.ConvertiInStringa(Campo4.Text) & "', "
            g_Comando = g_Comando & "Campo5 = '" & FunzioniGenerali.ConvertiInStringa(Campo5.Text) & "', "
            g_Comando = g_Comando & "Campo6 = '" & FunzioniGenerali.ConvertiInStringa(Campo6.Text) & "', "
            g_Comando = g_Comando & "Campo7 = '" & FunzioniGenerali.ConvertiInStringa(Campo7.Text) & "', "
            g_Comando = g_Comando & "Campo8 = '" & FunzioniGenerali.ConvertiInStringa(Campo8.Text) & "', "
            g_Comando = g_Comando & "Campo9 = '" & FunzioniGenerali.ConvertiInStringa(Campo9.Text) & "', "
            g_Comando = g_Comando & "Banca = '" & FunzioniGenerali.ConvertiInStringa(Banca.Text) & "', "
            g_Comando = g_Comando & "Agenzia = '" & FunzioniGenerali.ConvertiInStringa(Agenzia.Text) & "', "
            g_Comando = g_Comando & "Iban = '" & FunzioniGenerali.ConvertiInStringa(Iban.Text) & "', "
            g_Comando = g_Comando & "Bic = '" & FunzioniGenerali.ConvertiInStringa(Bic.Text) & "', "
            g_Comando = g_Comando & "NoteBanca = '" & FunzioniGenerali.ConvertiInStringa(NoteBanca.Text) & "', "
            g_Comando = g_Comando & "CodiceBancaAssociata = '" & FunzioniGenerali.ConvertiInStringa(CodiceBancaAssociata.Text) & "', "
            g_Comando = g_Comando & "CodicePagamento = '" & FunzioniGenerali.ConvertiInStringa(CodicePagamento.Text) & "', "
            g_Comando = g_Comando & "Pagamento = '" & FunzioniGenerali.ConvertiInStringa(Pagamento.Text) & "', "
            g_Comando = g_Comando & "Listino = '" & FunzioniGenerali.ConvertiInStringa(Listino.Text) & "', "
            ' Str always uses a period as the decimal separator and puts a leading space before
            ' non-negative numbers. For example, 12,5 becomes " 12.5", which the SQL accepts as a
            ' number whatever the regional settings are.
            g_Comando = g_Comando & "Sconto1 = " & Str(FunzioniGenerali.ConvertiInNumero(Sconto1.Text)) & ", "
            g_Comando = g_Comando & "Sconto2 = " & Str(FunzioniGenerali.ConvertiInNumero(Sconto2.Text)) & ", "
            g_Comando = g_Comando & "CodiceIva = '" & FunzioniGenerali.ConvertiInStringa(CodiceIva.Text) & "', "
            g_Comando = g_Comando & "CodiceAgente = '" & FunzioniGenerali.ConvertiInStringa(CodiceAgente.Text) & "', "
            g_Comando = g_Comando & "Agente = '" & FunzioniGenerali.ConvertiInStringa(Agente.Text) & "', "
            ' OrdinamentoNumerico takes the leading number of the code through Val. For example,
            ' "00125" gives 125, "12AB" gives 12, "AB12" gives 0, and 99999 or more, such as
            ' "120000", gives 0.
            If Val(Codice.Text) < 99999 Then
                g_Comando = g_Comando & "OrdinamentoNumerico = " & Val(Codice.Text) & ", "
            Else
                g_Comando = g_Comando & "OrdinamentoNumerico = 0, "
            End If
            ' Only a positive credit limit is stored. Zero, negative or unreadable amounts become
            ' NULL.
            If FunzioniGenerali.ConvertiInNumero(ImportoFido.Text) > 0 Then
                g_Comando = g_Comando & "ImportoFido = " & Str(FunzioniGenerali.ConvertiInNumero(ImportoFido.Text)) & ", "
            Else
                ' The NULL literal ends without the trailing space the other parts carry. The next
                ' part starts with a column name, so the SQL still parses.
                g_Comando = g_Comando & "ImportoFido = Null,"
            End If
            g_Comando = g_Comando & "NoteFido = '" & FunzioniGenerali.ConvertiInStringa(NoteFido.Text) & "', "
            g_Comando = g_Comando & "BloccaSuperamentoFido = " & BloccaSuperamentoFido.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "BloccaSuperamentoFidoSoloSeAmministratore = " & SoloSeAmministratore.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "Dipendente = " & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(3).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "PubblicaAmministrazione = " & PubblicaAmministrazione.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "AziendaPrivata = " & AziendaPrivata.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "CodiceUfficio = '" & FunzioniGenerali.ConvertiInStringa(CodiceUfficio.Text) & "', "
            g_Comando = g_Comando & "PEC = '" & FunzioniGenerali.ConvertiInStringa(PEC.Text) & "', "
            g_Comando = g_Comando & "IndirizzoStabileOrganizzazione = '" & FunzioniGenerali.ConvertiInStringa(IndirizzoStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "CapStabileOrganizzazione = '" & FunzioniGenerali.ConvertiInStringa(CapStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "ComuneStabileOrganizzazione = '" & FunzioniGenerali.ConvertiInStringa(ComuneStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "NazioneStabileOrganizzazione = '" & FunzioniGenerali.ConvertiInStringa(NazioneStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "DescrizioneSpese = '" & FunzioniGenerali.ConvertiInStringa(DescrizioneSpese.Text) & "', "
            g_Comando = g_Comando & "IvaSpese = '" & FunzioniGenerali.ConvertiInStringa(IvaSpese.Text) & "', "
            If FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text) > 0 Then
                g_Comando = g_Comando & "ImportoSpese = " & Str(FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text)) & ", "
            Else
                g_Comando = g_Comando & "ImportoSpese = Null, "
            End If
            g_Comando = g_Comando & "Altro = '" & FunzioniGenerali.ConvertiInStringa(Altro.Text) & "', "
            g_Comando = g_Comando & "DicituraIva = '" & FunzioniGenerali.ConvertiInStringa(DicituraIva.Text) & "', "
            g_Comando = g_Comando & "UtentePrivato = " & UtentePrivato.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "AvvisaSuperamentoFidoInTuttiIDocumenti = " & AvvisaSuperamentoFidoInTuttiIDocumenti.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "SplitPayment = " & SplitPayment.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "ApplicaRitenutaATutteLeRighe = " & ApplicaRitenutaATutteLeRighe.Checked.GetHashCode & ", "
            If FunzioniGenerali.ConvertiInNumero(RitenutaAcconto.Text) > 0 Then
                g_Comando = g_Comando & "RitenutaAcconto = " & Str(FunzioniGenerali.ConvertiInNumero(RitenutaAcconto.Text)) & ", "
            Else
                g_Comando = g_Comando & "RitenutaAcconto = Null, "
            End If
            If FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloRitenuta.Text) > 0 Then
                g_Comando = g_Comando & "PercentualeCalcoloRitenuta = " & Str(FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloRitenuta.Text)) & ", "
            Else
                g_Comando = g_Comando & "PercentualeCalcoloRitenuta = Null, "
            End If
            g_Comando = g_Comando & "ScontoText = '" & FunzioniGenerali.ConvertiInStringa(ScontoTEXT.Text) & "', "
            ' This is the last assignment, so it ends with a space instead of a comma, leaving the
            ' SET list valid before WHERE.
            g_Comando = g_Comando & "CreazioneMultiplaDocumenti = " & CreazioneMultiplaDocumenti.Checked.GetHashCode & " "
            g_Comando = g_Comando & "WHERE indice = " & Val(Indice.Text) & " "
            AnagraficaModificata = True
        Else
            'INSERISCO NUOVI DATI
            g_Comando = "INSERT INTO TabellaAnagrafiche (Attiva, Cliente, Fornitore, Vettore, Codice, RagioneSociale, Cognome, Nome, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, NumeroIscrizioneAlbo, NumeroRea, Stato, DataNascita, LuogoNascita, StatoNascita, RiferimentoPersona, TelefonoCasa, TelefonoUfficio, CellularePrivato, CellulareUfficio, Fax, Email1, PredefinitoEmail1, Email2, PredefinitoEmail2, SitoWeb1, PredefinitoSitoWeb1, SitoWeb2, PredefinitoSitoWeb2, [Note], Maschio, Femmina, ImmagineAnagrafica, Campo1, Campo2, Campo3, Campo4, Campo5, Campo6, Campo7, Campo8, Campo9, Banca, Agenzia, Iban, Bic, NoteBanca, CodiceBancaAssociata, CodicePagamento, Pagamento, Listino, Sconto1, Sconto2, CodiceIva, CodiceAgente, Agente, OrdinamentoNumerico, ImportoFido, NoteFido, BloccaSuperamentoFido, BloccaSuperamentoFidoSoloSeAmministratore, Dipendente, PubblicaAmministrazione, AziendaPrivata, CodiceUfficio, PEC, IndirizzoStabileOrganizzazione, CapStabileOrganizzazione, ComuneStabileOrganizzazione, NazioneStabileOrganizzazione, DescrizioneSpese, IvaSpese, ImportoSpese, Altro, DicituraIva, UtentePrivato, AvvisaSuperamentoFidoInTuttiIDocumenti, SplitPayment, ApplicaRitenutaATutteLeRighe, RitenutaAcconto, PercentualeCalcoloRitenuta, ScontoText, CreazioneMultiplaDocumenti) "
            g_Comando = g_Comando & "VALUES ("
            ' From here on the values mirror the UPDATE branch one for one: numbers and 0/1 flags
            ' without quotes, texts quoted after ConvertiInStringa.
            g_Comando = g_Comando & "" & Attiva.Checked.GetHashCode & ", "
            ' Cliente, Fornitore and Vettore come from grid rows 0, 1 and 2, in the column order
            ' declared above.
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(0).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(1).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(2).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(RagioneSociale.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Cognome.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Nome.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Indirizzo.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Cap.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Comune.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(Provincia.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(PartitaIva.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceFiscale.Text)) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NumeroIscrizioneAlbo.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NumeroRea.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Stato.Text) & "', "
            ' The same rule as in the UPDATE branch applies: a valid date is written as quoted
            ' text, and anything else becomes NULL.
            If FunzioniGenerali.IsDateCris(DataNascita.Text) = True Then
                g_Comando = g_Comando & "'" & DateValue(DataNascita.Text) & "', "
            Else
                g_Comando = g_Comando & "NULL, "
            End If
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(LuogoNascita.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(StatoNascita.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(RiferimentoPersona.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(TelefonoCasa.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(TelefonoUfficio.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CellularePrivato.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CellulareUfficio.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Fax.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Email1.Text) & "', "
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(PredefinitoEmail1.Checked) & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Email2.Text) & "', "
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(PredefinitoEmail2.Checked) & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(SitoWeb1.Text) & "', "
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(PredefinitoSitoWeb1.Checked) & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(SitoWeb2.Text) & "', "
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(PredefinitoSitoWeb2.Checked) & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Note.Text) & "', "
            g_Comando = g_Comando & "" & Maschio.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & Femmina.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & ImmagineAnagrafica.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo1.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo2.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo3.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo4.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo5.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo6.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo7.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo8.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Campo9.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Banca.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Agenzia.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Iban.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Bic.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NoteBanca.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceBancaAssociata.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodicePagamento.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Pagamento.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Listino.Text) & "', "
            ' Sconto1 was recomputed from ScontoTEXT just before the branch, so the stored
            ' discount always matches the text saved in ScontoText.
            g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(Sconto1.Text)) & ", "
            g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(Sconto2.Text)) & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceIva.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceAgente.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Agente.Text) & "', "
            If Val(Codice.Text) < 99999 Then
                g_Comando = g_Comando & "" & Val(Codice.Text) & ", "
            Else
                g_Comando = g_Comando & "0, "
            End If
            ' A credit limit that is not positive becomes NULL, matching the UPDATE branch.
            If FunzioniGenerali.ConvertiInNumero(ImportoFido.Text) > 0 Then
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(ImportoFido.Text)) & ", "
            Else
                g_Comando = g_Comando & "Null,"
            End If
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NoteFido.Text) & "', "
            g_Comando = g_Comando & "" & BloccaSuperamentoFido.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & SoloSeAmministratore.Checked.GetHashCode & ", "
            ' Row 3 of the type grid gives Dipendente, at the position that matches its place in
            ' the column list.
            g_Comando = g_Comando & "" & FunzioniGenerali.ConvertiTrueFalse(GrigliaTipologiaAnagrafica.Rows.Item(3).Cells.Item(1).Value) & ", "
            g_Comando = g_Comando & "" & PubblicaAmministrazione.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & AziendaPrivata.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceUfficio.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(PEC.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(IndirizzoStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CapStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(ComuneStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NazioneStabileOrganizzazione.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(DescrizioneSpese.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(IvaSpese.Text) & "', "
            ' A charge amount of zero or less is stored as NULL.
            If FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text) > 0 Then
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(ImportoSpese.Text)) & ", "
            Else
                g_Comando = g_Comando & "Null, "
            End If
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Altro.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(DicituraIva.Text) & "', "
            g_Comando = g_Comando & "" & UtentePrivato.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & AvvisaSuperamentoFidoInTuttiIDocumenti.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & SplitPayment.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & ApplicaRitenutaATutteLeRighe.Checked.GetHashCode & ", "
            ' The withholding amount and its percentage are stored only when positive, otherwise
            ' as NULL, as in the UPDATE branch.
            If FunzioniGenerali.ConvertiInNumero(RitenutaAcconto.Text) > 0 Then
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(RitenutaAcconto.Text)) & ", "
            Else
                g_Comando = g_Comando & "Null, "
            End If
            If FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloRitenuta.Text) > 0 Then
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(PercentualeCalcoloRitenuta.Text)) & ", "
            Else
                g_Comando = g_Comando & "Null, "
            End If
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(ScontoTEXT.Text) & "', "
            ' The last value has no trailing comma, so the closing parenthesis on the next line
            ' completes a valid VALUES list.
            g_Comando = g_Comando & "" & CreazioneMultiplaDocumenti.Checked.GetHashCode & " "
            g_Comando = g_Comando & ") "
            ' Marks the path as a creation. This makes the code below read the generated Indice
            ' and write the creation log entry.
            AnagraficaCreata = True
        End If
        ' The lookup reader is closed here, after both branches. The same connection then runs the
        ' write.
        ReadDestinazioni.Close()
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' No Try block surrounds this call, so an error from the statement ends the handler here.
        ' By then the form may already have been rewritten in place, and with a cloud archive the
        ' background worker has already started.
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        If AnagraficaCreata = True Then
            ' The new record's Indice is the identity value generated by the INSERT on this
            ' connection, read right after it. It is written to Indice.Text before SalvaImmagine and
            ' SalvaDestinazioni run. If no row comes back, Indice.Text keeps its previous value.
            g_Comando = "Select @@IDENTITY AS Indice"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            ReadInsertNewId = Comando.ExecuteReader
            If ReadInsertNewId.HasRows = True Then
                ReadInsertNewId.Read()
                ' The identity value is turned into text when it is assigned to the text box. From
                ' here on Val(Indice.Text) points at the new row, so a second click of Salva
                ' becomes an edit instead of another insert.
                Indice.Text = ReadInsertNewId("Indice")
            End If
            ReadInsertNewId.Close()
        End If
        'IMMAGINE ANAGRAFICA
        SalvaImmagine()
        'DESTINAZIONI DIVERSE ANAGRAFICA
        SalvaDestinazioni()
        ' The destination fields are cleared only after SalvaDestinazioni has run, so that method
        ' runs before they are blanked.
        PulisciCampiDestinazione()
        If g_DisabilitaLogOperazioni = False Then
            If AnagraficaCreata = True Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione anagrafica (" & Codice.Text & " - " & RagioneSociale.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica anagrafica (" & Codice.Text & " - " & RagioneSociale.Text & ")", False)
            End If
        End If
        ' The name combo is reloaded after the write, so a created or renamed record appears in
        ' it.
        CaricaComboRagioneSociale()
        RagioneSociale.Focus()
        AttenzioneAnagraficaEsistente.Visible = False
        CodiceFiscale.BackColor = Color.White
        PartitaIva.BackColor = Color.White
        NonFareSelectChangeRagioneSociale = False
        ' The form is marked as saved and unmodified. Later code that reads these flags sees no
        ' pending changes.
        RegistrazioneCompletata = True
        Modificato = False

        'CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD ===
        If g_ArchivioinCloud = True Then
            'SEMAFORO VERDE
            Semaforo("Verde")
            ' In cloud mode this turns the semaphore green and raises
            ' g_ChiudiFormComunicazioneDatabaseWeb in place of the local confirmation dialog.
            g_ChiudiFormComunicazioneDatabaseWeb = True
        Else
            ' Without a cloud archive, success is shown by opening F_MsgBox modally, so the
            ' handler waits until that dialog is closed.
            F_MsgBox.ShowDialog()
        End If
        'CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD === CONTROLLO CLOUD ===

    End Sub

End Class
