' Backs the document form's delete, new and print commands, plus the field reset they share and a
' check of saved payment deadlines against the on-screen deadline grid. Every database step takes
' the current document's key from Indice.Text through Val, builds SQL text in g_Comando and runs
' it on ConnessioneDB. Deleting removes the document's rows from many tables, then calls
' PulisciCampi with NonPulireNumeroDocumentoEDataDocumento raised so the number and date stay on
' screen. New document clears the form and proposes a number, and printing may first save through
' SalvaDocumento_Click. The Modificato flag is shared by all three commands to decide whether
' unsaved edits must be handled first.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.xml.Serialization
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing
Imports Newtonsoft
Imports Sollerix.MODIFICADATI
Imports Sollerix.VerificheDatiAnagrafici
Imports System.Web
Imports System.Web.Services

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Besides its name, StampaDocumento_Click compares the created-document counter against this
    ''' value, so an unactivated copy can print until the counter exceeds 10; at 11 printing is
    ''' refused.
    ''' </summary>
    Public Const NumColPrezzoTotale As Integer = 10

#Region " Funzioni Pubbliche "

    ''' <summary>
    ''' Returns True when the saved deadlines differ from the grid. This means a different count,
    ''' or, row by row in date order, a different date or amount. Example: three saved rows against
    ''' two grid rows gives True at once. Zero saved and zero grid rows gives False.
    ''' </summary>
    Function TrovateScadenzeDifferenti() As Boolean

        'ROUTINE CONTROLLO SE IL NUMERO DELLE RATE O LA DATA O L'IMPORTO O SE E' A CREDITO/DEBITO E' DIVERSO DA QUELLE PRESENTI GIA' REGISTRATE
        'QUINDI SE LE SCADENZE SONO STATE CREATE MANUALMENTE E GIA' REGISTRATI I DATI, SE IL DOCUMENTO VIENE PASSATO A SCADENZE AUTOMATICHE,
        'IO SOLLERIX INVITO L'UTENTE AD AGGIORNARE NI INDICI LE RATE ED ELIMINARE LE SCADENZE CHE NON ESISTONO PIU' O AGGIUNGERE QUELLE MANCANTI.

        Dim CMDTemp As New OleDbCommand
        Dim CMDTemp1 As New OleDbCommand
        Dim DR, DR1 As OleDbDataReader
        Dim TipoRiga, ImportoAvere, ImportoDare As String
        Dim Bloccare As Boolean = False
        Dim DareAvere As String = ""
        Dim NumRate, NumeroRateTrovate, Cont As Integer

        ' CreaCreditoDebito decides which saved column is compared with the grid amount. Any text
        ' other than the three handled below means only dates are compared.
        DareAvere = CreaCreditoDebito.Text
        NumRate = GrigliaScadenze.RowCount

        ' Val turns a non-numeric or empty Indice into 0, so an unsaved document counts the rows
        ' stored under key 0.
        g_Comando = "Select count(*) as NumeroRecordTrovati from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & " "
        CMDTemp.CommandText = g_Comando
        CMDTemp.Connection = ConnessioneDB
        DR = CMDTemp.ExecuteReader
        If DR.HasRows Then
            DR.Read()
            If IsDBNull(DR("NumeroRecordTrovati")) = False Then
                NumeroRateTrovate = DR("NumeroRecordTrovati")
            End If
        End If

        ' The reader is closed on both branches before CMDTemp is reused for the second query.
        If NumeroRateTrovate <> NumRate Then
            DR.Close()
            Bloccare = True
        Else
            DR.Close()
            Cont = 0
            ' Sorting by Data lines saved row N up with grid row N, so the grid is expected to be
            ' in date order too. Counts are equal here, so Cont never passes the last grid row.
            g_Comando = "Select Data, Avere, Dare from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & " order by Data "
            CMDTemp.CommandText = g_Comando
            CMDTemp.Connection = ConnessioneDB
            DR1 = CMDTemp.ExecuteReader
            If DR1.HasRows Then
                While DR1.Read()
                    'IN ORDINE CONTROLLO DATA RATA, IMPORTO E TIPO RATA SE SONO TUTTI SE NO ALLORA BLOCCO

                    If DateValue(DR1("Data")) <> DateValue(GrigliaScadenze.Rows(Cont).Cells(0).FormattedValue) Then
                        Bloccare = True
                        Exit While
                    End If

                    'HO TROVATO SCADENZE DI UN CREDITO
                    If DareAvere = "Credito" Then
                        If ConvertiInNumero(DR1("Avere").ToString) <> ConvertiInNumero(GrigliaScadenze.Rows(Cont).Cells(1).FormattedValue) Then
                            Bloccare = True
                            Exit While
                        End If
                    End If

                    'HO TROVATO SCADENZE DI DEBITO
                    If DareAvere = "Debito" Then
                        If ConvertiInNumero(DR1("Dare").ToString) <> ConvertiInNumero(GrigliaScadenze.Rows(Cont).Cells(1).FormattedValue) Then
                            Bloccare = True
                            Exit While
                        End If
                    End If

                    'HO TROVATO SCADENZE DI UN ACQUISTO
                    If DareAvere = "DebitoCredito" Then
                        If ConvertiInNumero(DR1("Dare").ToString) <> ConvertiInNumero(GrigliaScadenze.Rows(Cont).Cells(1).FormattedValue) Then
                            Bloccare = True
                            Exit While
                        End If
                    End If

                    ' Cont advances only after a row fully matches; the first mismatch leaves the
                    ' loop with Bloccare already True.
                    Cont = Cont + 1

                End While
            End If
            DR1.Close()
        End If

        Return Bloccare

    End Function


    Private Sub CancellaDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaDocumento.Click
        Dim Cmd As New OleDbCommand
        Dim CMDTemp As New OleDbCommand
        Dim CMTMovimentoMagazzino As OleDbCommand
        Dim CodiceArticolo, CodiceMagazzino As String
        Dim IndiceTMP As Long
        Dim DR, DR1 As OleDbDataReader

        ' A zero key means nothing has been saved, so there is nothing to delete.
        If Val(Indice.Text) = 0 Then
            MsgBox("Nessun documento da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Two confirmations are required. Cancel on the first, with Cancel as the default button,
        ' or No on the second, stops before anything is deleted.
        If MsgBox("Attenzione questa operazione cancellerà definitivamente il documento: " & TipoDocumento.Text & " N° " & NumeroDocumento.Text & SerieDocumento.Text, vbOKCancel + vbCritical + vbDefaultButton2 + MsgBoxStyle.Question) = MsgBoxResult.Cancel Then

            Exit Sub

        End If

        If MsgBox("Cancellare il documento: " & TipoDocumento.Text & " N° " & NumeroDocumento.Text & SerieDocumento.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If g_ArchivioinCloud Then
            ' The worker does not support cancellation and may still be busy; both calls are
            ' then ignored, as in SalvaDocumento_Click.
            On Error Resume Next
            BackgroundWorker1.CancelAsync()
            BackgroundWorker1.RunWorkerAsync()
            On Error GoTo 0
        End If

        ' The red signal is raised before the first delete and set back to green only after the
        ' log entry, so it spans the whole cascade.
        If g_ArchivioinCloud Then Semaforo("Rosso")

        ' Each table is cleared with its own statement keyed on the document index.
        ' Application.DoEvents between steps keeps the form repainting during a long delete.
        g_Comando = "DELETE from TabellaDocumenti where indice = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaIvaDelDocumento where IndiceDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaRighe where IndiceDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        'DOPO LE RIGHE VADO A CANCELLARE DALLA TABELLAMOVIMENTIARTICOLI LE RIGHE CONTENENTI IL DOCUMENTO
        CMTMovimentoMagazzino = New OleDbCommand

        'VADO A LEGGERMI TUTTE LE RIGHE CON TALE DOCUMENTO, PRENDO IL CODICE ARTICOLO LO CANCELLO CON IL MOVIMENTO E POI RICALCOLO IL SUO SALDO
        g_Comando = "SELECT Indice, Codice, CodiceMagazzino from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "'"
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB

        ' Cmd holds the open reader, so each delete inside the loop goes through the separate
        ' CMTMovimentoMagazzino command.
        DR1 = Cmd.ExecuteReader
        If DR1.HasRows Then
            While DR1.Read
                IndiceTMP = DR1("Indice")
                CodiceArticolo = DR1("Codice")
                CodiceMagazzino = DR1("CodiceMagazzino")
                CMTMovimentoMagazzino.CommandText = "DELETE from TabellaMovimentiArticoli where Indice = " & Val(IndiceTMP) & " "
                CMTMovimentoMagazzino.Connection = ConnessioneDB
                CMTMovimentoMagazzino.ExecuteNonQuery()
                CMTMovimentoMagazzino.Dispose()
                AggiornaSaldoArticolo(CodiceArticolo, CodiceMagazzino)
                Application.DoEvents()
            End While
        End If
        DR1.Close()

        Application.DoEvents()

        'VADO POI A CANCELLARE AL FINE LE RIGHE CHE POSSONO ESSERE RIMASTE E NON ASSOCIATE A NESSUN DOCUMENTO
        g_Comando = "DELETE from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "'"
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        '*************************
        'LE SCADENZE COLLEGATE
        '*************************

        g_Comando = "DELETE from TabellaScadenzeDocumenti where IndiceDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaRiba where IndiceDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        'LE PRIME NOTE COLLEGATE
        g_Comando = "DELETE from TabellaPrimaNota where IndiceAssociatoDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        ' Deadline keys must be read before TabellaScadenze is emptied below. Their payments and
        ' accounting entries are found only through those keys, so reversing the order would leave
        ' those rows behind.
        g_Comando = "SELECT Indice from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & ""
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        DR = Cmd.ExecuteReader
        If DR.HasRows Then
            While DR.Read
                ' Cmd is busy with the reader, so CMDTemp runs these deletes.
                ' CancellaMovimentiInPrimaNota receives each deadline key with 0 as second
                ' argument.
                g_Comando = "DELETE from TabellaPagamentiScadenza where IndiceAssociatoScadenza = " & Val(DR("Indice")) & ""
                CMDTemp.CommandText = g_Comando
                CMDTemp.Connection = ConnessioneDB
                CMDTemp.ExecuteNonQuery()
                CMDTemp.Dispose()
                CancellaMovimentiInPrimaNota(Val(DR("Indice")), 0)
                Application.DoEvents()
            End While
        End If
        DR.Close()

        g_Comando = "DELETE from TabellaScadenze where IndiceDocumentoAssociato = " & Val(Indice.Text) & ""
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaLiquidazioneIva where IndiceDocumento = " & Val(Indice.Text) & ""
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaMovimentiAgenti where IndiceDocumento = " & Val(Indice.Text) & ""
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaRiferimentiDocumenti where IndiceDocumentoAssociato = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaDatiAggiuntiviPA where IndiceDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaAssociataDatiAggiuntiviPA where IndiceDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        g_Comando = "DELETE from TabellaAltriDatiRigheDocumento where IndiceAssociatoDocumento = " & Val(Indice.Text) & " "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()

        Application.DoEvents()

        ' Attachments are removed last among the data steps, after all table rows.
        CancellaAllegati()

        Application.DoEvents()

        If g_DisabilitaLogOperazioni = False Then
            ' The log text is built from the header fields before PulisciCampi clears them below.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione documento (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & _
                      " del " & DataDocumento.Text & ")", False)
        End If

        If g_ArchivioinCloud Then Semaforo("Verde")

        CaricaCombo()

        ' Raising the flag around PulisciCampi keeps the deleted document's number and date on
        ' screen. Everything else, including Indice, is cleared, leaving the form in new-document
        ' state.
        NonPulireNumeroDocumentoEDataDocumento = True

        PulisciCampi()

        NonPulireNumeroDocumentoEDataDocumento = False

        ' For Autofattura the customer is proposed automatically and the buttons to open or reset
        ' the customer record are disabled. Every other type re-enables them.
        If TipologiaParametriDocumento.Text = "Autofattura" Then
            ProponiAnagraficaPerAutoFattura()
            ApriSchedaAnagrafica.Enabled = False
            ResetCampiAnagrafica.Enabled = False
        Else
            ApriSchedaAnagrafica.Enabled = True
            ResetCampiAnagrafica.Enabled = True
        End If

        If TipologiaParametriDocumento.Text = "Autofattura" Then
            ' Removing then re-adding TabPageRiferimenti moves it to the end of the tab strip
            ' after the payment tab is dropped. Removing a page that is not present does not
            ' throw.
            TabBancaPagamento.TabPages.Remove(TabPagePagamento)
            TabBancaPagamento.TabPages.Remove(TabPageRiferimenti)
            TabBancaPagamento.TabPages.Add(TabPageRiferimenti)
            TabPageRiferimenti.Text = " Documento di Riferimento del Fornitore "
            RiferimentoDocumento.BackColor = ColoreInfo.BackColor
            NumeroDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            DataDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            ' Any error from reading SelectedTab.Name, for example when no tab is selected, is
            ' ignored so the reset can finish.
            On Error Resume Next
            If TabBancaPagamento.SelectedTab.Name <> "TabPageRiferimenti" Then
                TabBancaPagamento.SelectedTab = TabPageRiferimenti
            End If
            On Error GoTo 0
        End If

        Application.DoEvents()

        If g_ProponiCodiceAnagraficaAutomaticamente Then
            If TipologiaParametriDocumento.Text <> "Autofattura" Then
                CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
            End If
        End If

        ' Modificato is cleared because the emptied form holds no edits. DocumentoModificato is
        ' set to True here even though PulisciCampi has just set it to False.
        Modificato = False
        DocumentoModificato = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Focus goes to the simplified-invoice identifier chosen by PredefinitoPartitaIva when
        ' that group is visible, otherwise to the company name.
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

        ' In cloud mode, unless confirmations are suppressed, only
        ' g_ChiudiFormComunicazioneDatabaseWeb is set. In every other case the message form is
        ' shown modally.
        If g_ArchivioinCloud And g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False Then
            g_ChiudiFormComunicazioneDatabaseWeb = True
        Else
            F_MsgBox.ShowDialog()
        End If

    End Sub

    Public Sub NuovoDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuovoDocumento.Click

        ' With unsaved edits, VerificaModificato must return True for the reset to go ahead; False
        ' leaves the form untouched.
        If Modificato Then
            If VerificaModificato() Then
            Else
                Exit Sub
            End If
        End If

        ' ModelloX is set before PulisciCampi because PulisciCampi clears the OFT rows and fields
        ' only when ModelloX is checked.
        If ModelloDocumento.Text = "Semplificato" Then ModelloX.Checked = True Else ModelloX.Checked = False

        PulisciCampi()

        ' After the reset the warehouse code returns to the global default, and the number is
        ' proposed before totals are recalculated on the empty grids.
        CodiceMagazzino.Text = g_CodiceMagazzino

        ProponiNumeroDocumento()

        CalcolaTotali()

        If TipologiaParametriDocumento.Text = "Autofattura" Then
            ProponiAnagraficaPerAutoFattura()
            ApriSchedaAnagrafica.Enabled = False
            ResetCampiAnagrafica.Enabled = False
        Else
            ApriSchedaAnagrafica.Enabled = True
            ResetCampiAnagrafica.Enabled = True
        End If

        If TipologiaParametriDocumento.Text = "Autofattura" Then
            TabBancaPagamento.TabPages.Remove(TabPagePagamento)
            TabBancaPagamento.TabPages.Remove(TabPageRiferimenti)
            TabBancaPagamento.TabPages.Add(TabPageRiferimenti)
            TabPageRiferimenti.Text = " Documento di Riferimento del Fornitore "
            RiferimentoDocumento.BackColor = ColoreInfo.BackColor
            NumeroDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            DataDocumentoRiferimento.BackColor = ColoreInfo.BackColor
            On Error Resume Next
            If TabBancaPagamento.SelectedTab.Name <> "TabPageRiferimenti" Then
                TabBancaPagamento.SelectedTab = TabPageRiferimenti
            End If
            On Error GoTo 0
        End If

        If g_ProponiCodiceAnagraficaAutomaticamente Then
            If TipologiaParametriDocumento.Text <> "Autofattura" Then
                CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
            End If
        End If

        ' Deadline entry is locked or unlocked according to ScadenzeAutomatiche, which
        ' PulisciCampi does not reset.
        If ScadenzeAutomatiche.Checked = True Then
            BloccaSbloccaScadenzeManualiAutomatiche("Automatica")
        Else
            BloccaSbloccaScadenzeManualiAutomatiche("Manuale")
        End If

        ' A zero key sends focus to the first customer field to fill: the simplified-invoice
        ' identifier, the surname or company name once a code is proposed, or the code itself.
        ' Otherwise focus goes to the document number.
        If Val(Indice.Text) = 0 Then
            If GroupBoxIntestatarioFatturaSemplificata.Visible = True Then
                If PredefinitoPartitaIva.Checked = True Then
                    PartitaIvaFatturaSemplificata.Focus()
                    PartitaIvaFatturaSemplificata.SelectionStart = PartitaIvaFatturaSemplificata.Text.Length
                Else
                    CodiceFiscaleFatturaSemplificata.Focus()
                    CodiceFiscaleFatturaSemplificata.SelectionStart = CodiceFiscaleFatturaSemplificata.Text.Length
                End If
            Else
                If CodiceAnagrafica.Text <> "" Then
                    If UtentePrivato.Checked Then
                        Cognome.Focus()
                    Else
                        RagioneSociale.Focus()
                    End If
                Else
                    CodiceAnagrafica.Focus()
                End If

            End If
        Else
            NumeroDocumento.Focus()
        End If

        InfoRighe.Text = ""

        Modificato = False

    End Sub

    Private Sub StampaDocumento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StampaDocumento.Click

        ' Any runtime error in this handler jumps to errore, which only shows its description.
        On Error GoTo errore

        VisualizzaAnteprima.Checked = False

        Application.DoEvents()

        ' Choosing OK saves silently: NoMSGConfermaOperazione is raised only for the
        ' SalvaDocumento_Click call and then lowered.
        If Modificato Then
            If MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", MsgBoxStyle.OkCancel + MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then
                Exit Sub
            Else
                NoMSGConfermaOperazione = True
                SalvaDocumento_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
            End If
        End If

        ' The simplified model skips the row check; otherwise a grid holding just the entry row
        ' cannot be printed.
        If Righe.RowCount <= 1 And ModelloX.Checked = False Then
            MsgBox("Attenzione, per poter stampare valorizzare almeno una riga nel corpo del documento!", MsgBoxStyle.Information)
            Righe.Focus()
            Exit Sub
        End If

        ' VerificaLicenza runs before the demo check, which reads g_NumeroDocumentiCreatiTMP and
        ' g_Attivato.
        VerificaLicenza("DaDatabase", "", "")

        If g_NumeroDocumentiCreatiTMP > CInt(NumColPrezzoTotale) And g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If


        ' Documents received from third parties always use the incoming report, whatever the
        ' format. A FormatoStampa text matching no case leaves g_ReportStampa at its previous
        ' value.
        If DaTerzi.Checked Then
            g_ReportStampa = "StampaDocumentoInEntrata"
        Else
            Select Case FormatoStampa.Text
                Case "A4 - Completo"
                    If Not ModelloX.Checked Then g_ReportStampa = "StampaDocumento" Else g_ReportStampa = "StampaSemplificato"
                Case "A5 - Semplificato doppio"
                    g_ReportStampa = "StampaDocumentoA5Doppio"
                Case "A5 - Semplificato"
                    g_ReportStampa = "StampaDocumentoA5Singolo"
            End Select
        End If


        ' Print conditions are stored per document code, so each code can attach its own.
        g_NomeCondizioniDaAllegare = LeggiVarString("F_OpzioniStampaDocumento_CondizioniDaAllegare_" & CodiceDocumento.Text)

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' The preview form is opened modelessly, so this handler returns while it is still
        ' showing.
        F_AnteprimaDiStampa.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default

        On Error GoTo 0

        Exit Sub

errore:

        MsgBox(Err.Description)

    End Sub

#End Region

    ''' <summary>
    ''' Empties the form for a new document: header, customer, destination, bank, job, transport,
    ''' expenses, notes and the grids. Document type, series and model stay as they are. Number and
    ''' date survive when NonPulireNumeroDocumentoEDataDocumento is set; the date otherwise becomes
    ''' today.
    ''' </summary>
    Public Sub PulisciCampi()
        Dim CampiDaPulire() As Control = {Indice, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Cognome, Nome, Indirizzo, Cap, Comune, Provincia, Stato,
            PartitaIva, CodiceFiscale, CodiceUfficio, PEC, Altro, CodiceFiscaleFatturaSemplificata, CodiceUfficioFatturaSemplificata, PECFatturaSemplificata, PartitaIvaFatturaSemplificata,
            IndiceDestinazione, CodiceDestinazione, RagioneSocialeDestinazione, IndirizzoDestinazione, CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, NoteDestinazione,
            CodicePagamento, Pagamento, CodiceBanca, Banca, Agenzia, Iban, Bic,
            CodiceAgente, Agente, PercentualeProvvigioneAgente,
            IndiceVettore, CodiceVettore, RagioneSocialeVettore, IndirizzoVettore, CapVettore, ComuneVettore, ProvinciaVettore, PartitaIvaVettore, NumeroIscrizioneAlboVettore,
            CodiceAutomezzo, DescrizioneAutomezzo, Modello, Targa, Proprietario,
            Causale, Porto, Aspetto, TrasportoAMezzoDi, Colli, Peso, DataInizioTrasporto, OraInizioTrasporto,
            DescrizioneSpese, ImportoSpese, IvaSpese, DescrizioneSpeseIncasso, ImportoSpeseIncasso, CodiceIvaSpeseIncasso,
            DescrizioneAcconto, CodicePagamentoAcconto, PagamentoAcconto, ImportoAcconto, DescrizioneBollo, NumeroBollo, ImportoBollo, IvaBollo,
            DescrizioneSottraiAggiungi, ImportoSottraiAggiungi, PercentualeScontoNettoDaPagare,
            Riferimento, NumeroRiferimento, DataRiferimento, DataLiquidazioneIva, DataRiferimentoEnasarco, ComboRiferimentoDocumento,
            CausaleFE, TipoDato, RiferimentoTesto, RiferimentoNumero, RiferimentoData,
            NoteDocumento, OggettoOFT, AnnotazioniOFT, TotaleImponibile, TotaleIva, TotaleDocumento, NettoDaPagare, TotaleRitenuta, TotaleImponibileRitenuta,
            TotaleEnasarco, TotaleImponibileEnasarco, TempoRegistrazione, LabelProgressivoFE, LabelProgressivoInvioFEInviato}

        ' A control slot that is Nothing is skipped, so the reset does not stop on it.
        For Each Campo As Control In CampiDaPulire
            If Campo IsNot Nothing Then Campo.Text = ""
        Next

        ' When PulisciCampiPerOFT is set, bank, customer bank, job, reference-document and
        ' deadline fields keep their values.
        If Not PulisciCampiPerOFT Then
            PulisciCampiBanca()
            PulisciCampiBancaCliente()
            PulisciCampiCommessa()
            PulisciCampiDocumentiDiRiferimento()
            PulisciCampiScadenze()
        End If

        If NonPulireNumeroDocumentoEDataDocumento = False Then
            NumeroDocumento.Text = ""
            ' The new date is today's date in the short date format.
            DataDocumento.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)
        End If

        Fatturato.Checked = False
        DocumentoBloccato.Checked = False
        RitenutaPagata.Checked = False
        EnasarcoPagato.Checked = False
        ImpostaDocumentoComePagato.Checked = False

        ' The entry row of Righe stays: a grid with RowCount 1 holds only the empty last row.
        If Righe.ColumnCount > 0 Then
            Righe.RowCount = 1
            ' PulisciRiga(0) empties the single remaining row. The column guard is there because
            ' rows cannot be added to a grid that has no columns.
            PulisciRiga(0)
        End If
        GrigliaIvaDocumento.RowCount = 0
        GrigliaScadenze.RowCount = 0
        GrigliaRiferimenti.RowCount = 0
        GrigliaAltriDati.RowCount = 0
        ' Totals are refreshed only after every grid is emptied, so they reflect the empty
        ' document.
        AggiornaGrigliaTotali()
        If ModelloX.Checked Then
            PulisciVRigheOFT()
            PulisciCampiRigheOFT()
        End If

        ' Both change flags are cleared last, so the setters above do not leave the fresh form
        ' marked as edited.
        Modificato = False
        DocumentoModificato = False
    End Sub

End Class
