' Saves the service sheet shown on the form to TabellaSchedaAssistenza when the save button is
' clicked. It validates the sheet, creates or updates the linked customer record, and recomputes
' row and document totals. It then builds one SQL string that is an UPDATE when a row with the
' form's Indice exists and an INSERT otherwise, and runs it on the shared ConnessioneDB. After an
' insert it reads the new Indice back into the form before SalvaRighe, the appointment,
' online-status and push steps, logging and the final reload run. When the archive is in the
' cloud, the writes are bracketed by Semaforo("Rosso") and Semaforo("Verde").
Imports System.Math
Imports ActiveReports
Imports System.Data.OleDb
Imports System.Windows


Partial Public Class F_SchedaAssistenza

    ''' <summary>
    ''' Handles the save button. Every validation failure ends the method with Exit Sub before the
    ''' wait cursor is set and before anything is written to the database.
    ''' </summary>
    Private Sub SalvaSchedaAssistenza_Click(sender As System.Object, e As System.EventArgs) Handles SalvaSchedaAssistenza.Click
        ' Conta is the one command object reused for the existence check, the write and the Indice
        ' lookup. SalvaCorrettamente ends up True for an update and False for an insert, and later
        ' steps branch on it.
        Dim Conta As OleDbCommand = New OleDbCommand, Lettore, LetSchedaAssistenza As OleDbDataReader, IndiceSchedaAssistenza As String, SalvaCorrettamente As Boolean

        ' The confirmation prompt applies only to a sheet that already has an Indice and only when
        ' NoMSGConfermaOperazione is False. A new sheet (Indice empty or 0, since Val("") is 0) is
        ' saved without asking.
        If NoMSGConfermaOperazione = False Then
            If Val(Indice.Text) <> 0 Then
                If MsgBox("Attenzione salvare le modifiche apportate alla scheda visualizzata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ControllaSeEsisteNumeroSchedaAssistenza()
        ' Field validation runs after the number check; if ControllaCampi returns False nothing is
        ' saved.
        If ControllaCampi() = False Then
            Exit Sub
        End If


        ' With more than one grid row, focus moves to the grid and the current cell moves to the
        ' first cell of the last row, so a cell still being edited leaves edit mode before its
        ' rows are totalled and saved.
        If RigheAssistenza.RowCount > 1 Then
            RigheAssistenza.Focus()
            RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.RowCount - 1)
        End If

        ' Gestione Anagrafica
        If CodiceAnagrafica.Text <> "CLIGEN" Then
            ' The customer record is handled when ControlloPerVerificareSeCreareAnagrafica returns
            ' True or the sheet is already linked to a customer (IndiceAnagrafica not 0).
            ' Otherwise CodiceAnagrafica is cleared. The generic code CLIGEN skips this whole
            ' block.
            If ControlloPerVerificareSeCreareAnagrafica() = True Or Val(IndiceAnagrafica.Text) <> 0 Then
                ' IndiceAnagrafica 0 means no linked customer yet, so a new record is created. A
                ' non-zero value updates the existing one, but only when AggiornaAnagraficaSi is
                ' checked.
                If Val(IndiceAnagrafica.Text) = 0 Then
                    ' For a private person with no company name, the name is built as surname plus
                    ' first name; Cognome "Rossi" and Nome "Anna" give "Rossi Anna".
                    ' NonAggiornareAnagrafica is raised only while the text is assigned, so code
                    ' that reads the flag can tell this assignment from user typing.
                    If UtentePrivato.Checked = True And RagioneSociale.Text = "" Then
                        NonAggiornareAnagrafica = True
                        RagioneSociale.Text = Cognome.Text & " " & Nome.Text
                        NonAggiornareAnagrafica = False
                    End If
                    If RagioneSociale.Text <> "" Then
                        ' Before creating a customer, the code is checked for duplicates in the
                        ' archive; a duplicate code aborts the save.
                        If EsistenzaCodiceAnagrafica(Val(IndiceAnagrafica.Text), CodiceAnagrafica.Text) = True Then
                            MsgBox("Attenzione il codice anagrafica è già presente in archivio!", MsgBoxStyle.Critical)
                            Exit Sub
                        End If
                        CreaAggiornaAnagrafica(0, "Crea")
                    End If
                Else
                    If RagioneSociale.Text <> "" Then
                        If AggiornaAnagraficaSi.Checked = True Then
                            CreaAggiornaAnagrafica(Val(IndiceAnagrafica.Text), "Aggiorna")
                        End If
                    End If
                End If
            Else
                CodiceAnagrafica.Text = ""
            End If
        End If

        ' A sheet of code RIP cannot be saved without an item description.
        If CodiceSchedaAssistenza.Text = "RIP" Then
            If Trim(DescrizioneArticolo.Text) = "" Then
                MsgBox("Attenzione, la ""Descrizione"" dell'articolo in riparazione deve essere valorizzata!", MsgBoxStyle.Critical)
                DescrizioneArticolo.Focus()
                Exit Sub
            End If
        End If

        ' A sheet with no company name, no surname and at most one grid row counts as empty and is
        ' refused.
        If Trim(RagioneSociale.Text) = "" And Trim(Cognome.Text) = "" And RigheAssistenza.RowCount <= 1 Then
            MsgBox("Attenzione, impossibile memorizzare una scheda vuota, la ""Ragione Sociale"" deve essere valorizzata!", MsgBoxStyle.Critical)
            RagioneSociale.Focus()
            Exit Sub
        End If

        GroupBoxArticoli.Visible = False

        ' A row whose NumColIvato cell is 0 while column 9 is non-zero gets its total recomputed
        ' by TotaleRiga. For example, a row with 5 in column 9 and 0 in NumColIvato is
        ' recalculated. This must happen before CalcolaTotali so the document totals include those
        ' rows.
        For I% = 0 To RigheAssistenza.RowCount - 1
            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(I%).Cells(NumColIvato).FormattedValue) = 0 And ConvertiInNumeroPerDB(RigheAssistenza.Rows(I%).Cells(9).FormattedValue) <> 0 Then
                TotaleRiga(I%)
            End If
        Next I%

        CalcolaTotali()

        Me.Cursor = Cursors.WaitCursor

        ' In cloud mode with the confirmation message enabled, the background worker is cancelled
        ' and restarted. On Error Resume Next swallows the exception RunWorkerAsync raises if the
        ' worker is still busy.
        If g_ArchivioinCloud = True And g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
            On Error Resume Next
            BackgroundWorker1.CancelAsync()
            BackgroundWorker1.RunWorkerAsync()
            On Error GoTo 0
        End If

        ' Semaforo("Rosso") is set before any database write. It is switched back to Verde only
        ' after the rows and the online-status steps have finished.
        If g_ArchivioinCloud = True Then Semaforo("Rosso")

        ' The presence of a row with this Indice decides between UPDATE and INSERT. An empty
        ' Indice field becomes 0 through Val.
        g_Comando = "Select Indice from TabellaSchedaAssistenza where indice = " & Val(Indice.Text) & " "
        Conta.CommandText = g_Comando
        Conta.Connection = ConnessioneDB
        Lettore = Conta.ExecuteReader
        If Lettore.HasRows = True Then
            g_Comando = "UPDATE TabellaSchedaAssistenza SET "
            g_Comando = g_Comando & "CodiceSchedaAssistenza = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "TipoSchedaAssistenza = '" & ConvertiInStringa(TipoSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "NumeroSchedaAssistenza = " & Val(NumeroSchedaAssistenza.Text) & ", "
            ' DateValue turns the text into a Date, which is then concatenated into the SQL as
            ' text in the current culture's date format.
            g_Comando = g_Comando & "DataSchedaAssistenza = '" & DateValue(DataSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "DataInterventoRiparazione = '" & DateValue(DataInterventoRiparazione.Value) & "', "
            g_Comando = g_Comando & "OraIntervento = '" & ConvertiInStringa(OraIntervento.Text) & "', "
            g_Comando = g_Comando & "DurataIntervento = '" & ConvertiInStringa(DurataIntervento.Text) & "', "
            g_Comando = g_Comando & "Incaricato = '" & ConvertiInStringa(Incaricato.Text) & "', "
            g_Comando = g_Comando & "StatoIntervento = '" & ConvertiInStringa(StatoIntervento.Text) & "', "
            g_Comando = g_Comando & "[Annotazioni] = '" & ConvertiInStringa(Annotazioni.Text) & "', "
            g_Comando = g_Comando & "IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & ", "
            ' When the customer code is still the auto-calculated one and no company name was
            ' entered, an empty code is stored instead, so an unused generated code is not saved
            ' with the sheet.
            If CodiceAnagrafica.Text = CalcolaCodiceAnagrafica() And RagioneSociale.Text = "" Then
                g_Comando = g_Comando & "CodiceAnagrafica = '', "
            Else
                g_Comando = g_Comando & "CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
            End If
            g_Comando = g_Comando & "RagioneSociale = '" & ConvertiInStringa(RagioneSociale.Text) & "', "
            g_Comando = g_Comando & "Indirizzo = '" & ConvertiInStringa(Indirizzo.Text) & "', "
            g_Comando = g_Comando & "Cap = '" & ConvertiInStringa(Cap.Text) & "', "
            g_Comando = g_Comando & "Comune = '" & ConvertiInStringa(Comune.Text) & "', "
            g_Comando = g_Comando & "Provincia = '" & ConvertiInStringa(Provincia.Text) & "', "
            g_Comando = g_Comando & "PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "', "
            g_Comando = g_Comando & "CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "', "
            g_Comando = g_Comando & "Stato = '" & ConvertiInStringa(Stato.Text) & "', "
            g_Comando = g_Comando & "RagioneSocialeDestinazione = '" & ConvertiInStringa(RagioneSocialeDestinazione.Text) & "', "
            g_Comando = g_Comando & "IndirizzoDestinazione = '" & ConvertiInStringa(IndirizzoDestinazione.Text) & "', "
            g_Comando = g_Comando & "CapDestinazione = '" & ConvertiInStringa(CapDestinazione.Text) & "', "
            g_Comando = g_Comando & "ComuneDestinazione = '" & ConvertiInStringa(ComuneDestinazione.Text) & "', "
            g_Comando = g_Comando & "ProvinciaDestinazione = '" & ConvertiInStringa(ProvinciaDestinazione.Text) & "', "
            g_Comando = g_Comando & "StatoDestinazione = '" & ConvertiInStringa(StatoDestinazione.Text) & "', "
            g_Comando = g_Comando & "TelefonoDestinazione = '" & ConvertiInStringa(TelefonoDestinazione.Text) & "', "
            g_Comando = g_Comando & "[NoteDestinazione] = '" & ConvertiInStringa(NoteDestinazione.Text) & "', "
            g_Comando = g_Comando & "[InterventoRiparazioneRichiesta] = '" & ConvertiInStringa(InterventoRiparazioneRichiesta.Text) & "', "
            g_Comando = g_Comando & "[InterventoRiparazioneEffettuata] = '" & ConvertiInStringa(InterventoRiparazioneEffettuata.Text) & "', "
            g_Comando = g_Comando & "ValoreAvanzamentoRiparazione = " & AvanzamentoRiparazione.Value & ", "
            g_Comando = g_Comando & "DicituraAvanzamentoRiparazione = '" & ConvertiInStringa(ComboStatiAvanzamento.Text) & "', "
            ' Boolean.GetHashCode yields 1 for True and 0 for False, which is written as the
            ' numeric flag value.
            g_Comando = g_Comando & "Fatturato = " & Fatturato.Checked.GetHashCode() & ", "
            g_Comando = g_Comando & "DocumentoDiRiferimento = '" & ConvertiInStringa(DocumentoDiRiferimento.Text) & "', "
            g_Comando = g_Comando & "ZonaDestinazione = '" & ConvertiInStringa(ZonaDestinazione.Text) & "', "

            g_Comando = g_Comando & "DescrizioneArticolo = '" & ConvertiInStringa(DescrizioneArticolo.Text) & "', "
            g_Comando = g_Comando & "MarcaArticolo = '" & ConvertiInStringa(MarcaArticolo.Text) & "', "
            g_Comando = g_Comando & "ModelloArticolo = '" & ConvertiInStringa(ModelloArticolo.Text) & "', "
            g_Comando = g_Comando & "SerialeArticolo = '" & ConvertiInStringa(SerialeArticolo.Text) & "', "
            g_Comando = g_Comando & "AccessoriArticolo = '" & ConvertiInStringa(AccessoriArticolo.Text) & "', "
            g_Comando = g_Comando & "NoteArticolo = '" & ConvertiInStringa(NoteArticolo.Text) & "', "

            g_Comando = g_Comando & "IvaInclusa = " & IvaInclusa.Checked.GetHashCode() & ", "
            g_Comando = g_Comando & "Email = '" & ConvertiInStringa(Email.Text) & "', "

            g_Comando = g_Comando & "Cognome = '" & Trim(ConvertiInStringa(Cognome.Text)) & "', "
            g_Comando = g_Comando & "Nome = '" & Trim(ConvertiInStringa(Nome.Text)) & "', "
            ' TipoAnagrafica is set from whichever of the three customer-type options is checked.
            ' If none is checked, the column is left out of the UPDATE.
            If AziendaPrivata.Checked = True Then
                g_Comando = g_Comando & "TipoAnagrafica = '" & "AziendaPrivata" & "', "
            End If
            If UtentePrivato.Checked = True Then
                g_Comando = g_Comando & "TipoAnagrafica = '" & "UtentePrivato" & "', "
            End If
            If PubblicaAmministrazione.Checked = True Then
                g_Comando = g_Comando & "TipoAnagrafica = '" & "PubblicaAmministrazione" & "', "
            End If

            ' Str always uses a period as the decimal separator, whatever the culture, so SQL
            ' numbers stay valid. A total of 12.5 is written as " 12.5", with the leading space
            ' Str adds for non-negative values.
            g_Comando = g_Comando & "TotaleImponibile = " & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
            g_Comando = g_Comando & "TotaleIva = " & Str(ConvertiInNumero(TotaleIva.Text)) & ", "
            g_Comando = g_Comando & "TotaleDocumento = " & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "

            g_Comando = g_Comando & "CodiceDestinazione = '" & ConvertiInStringa(CodiceDestinazione.Text) & "', "
            g_Comando = g_Comando & "CodiceUfficio = '" & ConvertiInStringa(CodiceUfficio.Text) & "', "
            g_Comando = g_Comando & "PEC = '" & ConvertiInStringa(PEC.Text) & "', "
            g_Comando = g_Comando & "Altro = '" & ConvertiInStringa(Altro.Text) & "' "

            g_Comando = g_Comando & " WHERE indice = " & Val(Indice.Text) & " "
            ' For an update, SalvaCorrettamente = True means the sheet already existed;
            ' SchedaModificata records that an existing sheet was changed.
            SalvaCorrettamente = True
            SchedaModificata = True
        Else
            ' The INSERT lists its columns in the same order as the VALUES appended below. Any
            ' column added here must be added at the matching position in VALUES and also to the
            ' UPDATE branch.
            g_Comando = "INSERT INTO TabellaSchedaAssistenza (CodiceSchedaAssistenza, TipoSchedaAssistenza, NumeroSchedaAssistenza, DataSchedaAssistenza, DataInterventoRiparazione, OraIntervento, DurataIntervento, Incaricato, StatoIntervento, [Annotazioni], IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Stato, RagioneSocialeDestinazione, IndirizzoDestinazione, CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, [NoteDestinazione], [InterventoRiparazioneRichiesta], [InterventoRiparazioneEffettuata], ValoreAvanzamentoRiparazione, DicituraAvanzamentoRiparazione, Fatturato, DocumentoDiRiferimento, ZonaDestinazione, DescrizioneArticolo, MarcaArticolo, ModelloArticolo, SerialeArticolo, AccessoriArticolo, NoteArticolo, IvaInclusa, Email, Cognome, Nome, TipoAnagrafica, TotaleImponibile, TotaleIva, TotaleDocumento, CodiceDestinazione, CodiceUfficio, PEC, Altro ) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "" & Val(NumeroSchedaAssistenza.Text) & ", "
            g_Comando = g_Comando & "'" & DateValue(DataSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "'" & DateValue(DataInterventoRiparazione.Value) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(OraIntervento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DurataIntervento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Incaricato.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(StatoIntervento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Annotazioni.Text) & "', "
            g_Comando = g_Comando & "" & Val(IndiceAnagrafica.Text) & ", "
            If CodiceAnagrafica.Text = CalcolaCodiceAnagrafica() And RagioneSociale.Text = "" Then
                g_Comando = g_Comando & "'', "
            Else
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
            End If
            g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Indirizzo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Cap.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Comune.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Provincia.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(PartitaIva.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceFiscale.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Stato.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSocialeDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(IndirizzoDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CapDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ComuneDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ProvinciaDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(StatoDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TelefonoDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(NoteDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(InterventoRiparazioneRichiesta.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(InterventoRiparazioneEffettuata.Text) & "', "
            g_Comando = g_Comando & "" & AvanzamentoRiparazione.Value & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ComboStatiAvanzamento.Text) & "', "
            g_Comando = g_Comando & "" & Fatturato.Checked.GetHashCode() & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(DocumentoDiRiferimento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ZonaDestinazione.Text) & "', "

            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizioneArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(MarcaArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ModelloArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(SerialeArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(AccessoriArticolo.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(NoteArticolo.Text) & "', "

            g_Comando = g_Comando & "" & IvaInclusa.Checked.GetHashCode() & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Email.Text) & "', "
            g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(Cognome.Text)) & "', "
            g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(Nome.Text)) & "', "

            If AziendaPrivata.Checked = True Then
                g_Comando = g_Comando & "'" & "AziendaPrivata" & "', "
            End If
            If UtentePrivato.Checked = True Then
                g_Comando = g_Comando & "'" & "UtentePrivato" & "', "
            End If
            If PubblicaAmministrazione.Checked = True Then
                g_Comando = g_Comando & "'" & "PubblicaAmministrazione" & "', "
            End If

            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TotaleImponibile.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TotaleIva.Text)) & ", "
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TotaleDocumento.Text)) & ", "

            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceDestinazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceUfficio.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(PEC.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Altro.Text) & "' "

            g_Comando = g_Comando & ") "

            ' For an insert, SalvaCorrettamente = False; it later triggers the Indice lookup,
            ' CalcolaIdWeb for repairs and the "Creazione" log text.
            SalvaCorrettamente = False
            SchedaCreata = True
        End If
        ' The reader is closed before the same connection runs the write, because an OleDb
        ' connection cannot execute another command while a data reader is open on it.
        Lettore.Close()

        Conta.CommandText = g_Comando
        Conta.Connection = ConnessioneDB
        Conta.ExecuteNonQuery()
        Conta.Dispose()

        ' ci riposizioniamo sul record appena creato se è una nuova registrazzione
        If SalvaCorrettamente = False Then
            ' The new record is found again by its code, number and date, using the Access
            ' datevalue() function; in cloud mode the query is translated by TraduciQueryPerSQL.
            ' If several rows match, the first one read supplies Indice.
            g_Comando = "Select Indice from TabellaSchedaAssistenza where CodiceSchedaAssistenza = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "' and NumeroSchedaAssistenza = " & Val(NumeroSchedaAssistenza.Text) & " and DataSchedaAssistenza = datevalue('" & DateValue(DataSchedaAssistenza.Text) & "') "
            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If
            Conta.CommandText = g_Comando
            Conta.Connection = ConnessioneDB
            ' mi salvo l'indice appena creato nel campo, nel caso di INSERT per sicurezza
            LetSchedaAssistenza = Conta.ExecuteReader
            If LetSchedaAssistenza.HasRows = True Then
                LetSchedaAssistenza.Read()
                Indice.Text = LetSchedaAssistenza!Indice
            End If
            LetSchedaAssistenza.Close()
        End If


        ' SalvaRighe runs only after Indice holds the saved sheet's index, including the one just
        ' read back after an insert.
        SalvaRighe()

        ' Intervention sheets (INT) also create an appointment. The flags make the first-start
        ' form check today's appointments again and, if the calendar is open, tell it an
        ' appointment was created or changed.
        If CodiceSchedaAssistenza.Text = "INT" Then
            CreaAppuntamento()

            F_PrimoAvvio.EseguiControlloPresenzaAppuntamentoOdiernoInActivated = True

            If F_CalendarioAppuntamenti.Visible = True Then
                F_CalendarioAppuntamenti.AppuntamentoCreatoModificato = True
            End If
        End If

        ' For repair sheets (RIP), CalcolaIdWeb runs only for new sheets. The online repair status
        ' is then published or deleted according to g_PubblicaStatoRiparazione.
        If CodiceSchedaAssistenza.Text = "RIP" Then
            If SalvaCorrettamente = False Then
                CalcolaIdWeb()
            End If

            If g_PubblicaStatoRiparazione = True Then
                AggiornaStatoRiparazioneOnLine()
            Else
                CancellaStatoRiparazioneOnLine()
            End If

        End If

        If g_ArchivioinCloud = True Then
            Semaforo("Verde")
        End If

        ' The push notification is sent only for INT sheets on an activated installation using a
        ' cloud archive that is not local SQL. Its return value is kept in
        ' CodiceInterventoDaProgrammare.
        Dim CodiceInterventoDaProgrammare As String = ""
        If CodiceSchedaAssistenza.Text = "INT" Then
            If g_Attivato = True And g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
                CodiceInterventoDaProgrammare = InviaNotificaPushApp(Val(Indice.Text), Val(IndiceAnagrafica.Text), TrasformaDataPerJson(DataSchedaAssistenza.Text), OraIntervento.Text, Incaricato.Text)
            End If
        End If

        If g_DisabilitaLogOperazioni = False Then
            ' The log text depends on whether the sheet was created or modified. For example, type
            ' "Riparazione" number "12" gives "Modifica scheda assistenza (Riparazione n° 12 del "
            ' followed by the date text.
            If SalvaCorrettamente = False Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione scheda assistenza (" & TipoSchedaAssistenza.Text & " n° " & NumeroSchedaAssistenza.Text & " del " & DataSchedaAssistenza.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica scheda assistenza (" & TipoSchedaAssistenza.Text & " n° " & NumeroSchedaAssistenza.Text & " del " & DataSchedaAssistenza.Text & ")", False)
            End If
        End If

        ' CliccatoPulsanteSalva is True only during the reload, so CaricaSchedaAssistenza can tell
        ' that it is reloading right after a save.
        CliccatoPulsanteSalva = True
        CaricaSchedaAssistenza()
        CliccatoPulsanteSalva = False

        ' After the reload, the form is marked as saved and no longer modified, and any warning
        ' about calculation problems is hidden.
        RegistrazioneCompletata = True

        Modificato = False

        GroupBoxProblemiDiCalcoloSuScheda.Visible = False

        Me.Cursor = Cursors.Default

        ' In cloud mode this flag is set when the confirmation message is enabled, the same
        ' condition under which the background worker was started above.
        If g_ArchivioinCloud = True And g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
            g_ChiudiFormComunicazioneDatabaseWeb = True
        End If

        ' The confirmation dialog appears only for a local archive. When the message was
        ' suppressed, the suppression flag is reset, so it covers this single save only.
        If g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
            If g_ArchivioinCloud = False Then
                F_MsgBox.ShowDialog()
            End If
        Else
            g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False
        End If

        If CodiceSchedaAssistenza.Text = "INT" Then
            If g_Attivato = True And g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            End If
        End If

    End Sub

End Class
