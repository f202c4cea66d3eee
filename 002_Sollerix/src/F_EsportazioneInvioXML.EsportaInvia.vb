' Builds, exports and sends the electronic invoice XML for one document, and stores supplier
' references (delivery notes, linked invoices) for it. The Esporta and Invia handlers run their
' checks and then call EsportaFileXML, which picks or reuses the transmission progressive, records
' it in the support table, composes the file name and writes the XML. Invia then hands the file to
' InviaFatturaAlloSdi. Form state shared across these calls includes TipoDiPulsanteCliccato,
' ProgressivoPrecedente and InvioFEAvvenutoConSuccesso. The global g_InviaEsportaFattura is
' non-empty when a multiple run drives the form; it switches to the multiple-run progressive and
' sends errors to a text file instead of message boxes.
Option Explicit On
Imports System.Data.OleDb
Imports System.Xml
Imports System.IO

Partial Public Class F_EsportazioneInvioXML
    Inherits System.Windows.Forms.Form

#Region "Variabili passate dalla Form Documenti e MainForm"
#End Region

    ''' <summary>
    ''' Saves the number and date from the first row of GrigliaRiferimenti as a "Fatture Collegate"
    ''' reference of the current document, unless a saved reference of that type already has the
    ''' same number. Only row 0 is read, so an empty grid raises an error that ends up in the
    ''' handler below.
    ''' </summary>
    Public Sub InserisciRiferimentoFatturaSeNotaDiCredito()

        On Error GoTo ErroreInserimentoRiferimentoFattura

        Dim Comando As New OleDbCommand

        ' Column 4 holds the number and column 5 the date, the same layout ImportaDDT_Click reads.
        If EsistenzaDocumentoInGrigliaRiferimenti("Fatture Collegate", Trim(GrigliaRiferimenti.Rows(0).Cells.Item(4).FormattedValue)) = False Then

            g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Tipo, Data, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG) "
            g_Comando = g_Comando & "VALUES ("

            ' Val turns the document index into a bare number, so a non-numeric index becomes 0
            ' here instead of failing.
            g_Comando = g_Comando & "" & Val(g_IndiceFatturaDaEsportareInviare) & ", "

            'Tipo
            g_Comando = g_Comando & "'Fatture Collegate', "

            'Data
            If IsDateCris(GrigliaRiferimenti.Rows(0).Cells.Item(5).FormattedValue) = True Then
                ' An unreadable date stores Null instead of stopping the insert; the DateValue
                ' result is turned back into text using the current culture's date format.
                g_Comando = g_Comando & "'" & DateValue(GrigliaRiferimenti.Rows(0).Cells.Item(5).FormattedValue) & "', "
            Else
                g_Comando = g_Comando & "Null, "
            End If

            'Numero
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(GrigliaRiferimenti.Rows(0).Cells.Item(4).FormattedValue)) & "', "

            'CodiceCommessaConvenzione
            g_Comando = g_Comando & "'', "

            'CodiceCUP
            g_Comando = g_Comando & "'', "

            'CodiceCIG
            g_Comando = g_Comando & "'' "

            g_Comando = g_Comando & ")"

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()

            Comando.Dispose()

            ' Reloading the saved-reference grid keeps EsistenzaDocumentoInGrigliaRiferimenti in
            ' step with the table.
            AggiornaGrigliaRiferimentiDocumenti(g_IndiceFatturaDaEsportareInviare)

        End If

        On Error GoTo 0
        Exit Sub

' In a multiple run the error goes to the document's error file, so the batch is not held up by a
' dialog. Otherwise the user sees a message.
ErroreInserimentoRiferimentoFattura:
        If g_InviaEsportaFattura <> "" Then
            ScriviErroreInTXT((g_DescrizionwFatturaDaEsportareInviare), "- Riferimento fattura collegata non salvato: " & Err.Description)
        Else
            MsgBox("Attenzione, non è stato possibile salvare il riferimento alla fattura collegata!" & vbCrLf & Err.Description, MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Copies every row of GrigliaRiferimenti whose type column reads DDT or D.D.T. (any case) into
    ''' the table as a "DDT" reference, skipping numbers already saved as DDT. With On Error Resume
    ''' Next a failing row does not stop the loop; the counter below records it instead.
    ''' </summary>
    Private Sub ImportaDDT_Click(sender As Object, e As EventArgs) Handles ImportaDDT.Click

        On Error Resume Next

        Dim Comando As New OleDbCommand
        Dim InserimentiDDTFalliti As Integer = 0

        For RiferimentoDocumento As Integer = 0 To GrigliaRiferimenti.RowCount - 1
            'DDT

            If UCase(GrigliaRiferimenti.Rows(RiferimentoDocumento).Cells.Item(3).FormattedValue) = "DDT" Or UCase(GrigliaRiferimenti.Rows(RiferimentoDocumento).Cells.Item(3).FormattedValue) = "D.D.T." Then

                ' Duplicates are matched on type and number. The saved grid is reloaded after each
                ' insert, so this check also sees references saved earlier in this run.
                If EsistenzaDocumentoInGrigliaRiferimenti("DDT", Trim(GrigliaRiferimenti.Rows(RiferimentoDocumento).Cells.Item(4).FormattedValue)) = True Then
                    'Abbiamo già inserito il riferimento
                Else

                    g_Comando = "INSERT INTO TabellaDatiAggiuntiviPA (IndiceDocumento, Tipo, Data, Numero, CodiceCommessaConvenzione, CodiceCUP, CodiceCIG) "
                    g_Comando = g_Comando & "VALUES ("

                    g_Comando = g_Comando & "" & Val(g_IndiceFatturaDaEsportareInviare) & ", "

                    'Tipo
                    g_Comando = g_Comando & "'DDT', "

                    'Data
                    If IsDateCris(GrigliaRiferimenti.Rows(RiferimentoDocumento).Cells.Item(5).FormattedValue) = True Then
                        ' As in the linked-invoice insert, an unreadable date becomes Null.
                        g_Comando = g_Comando & "'" & DateValue(GrigliaRiferimenti.Rows(RiferimentoDocumento).Cells.Item(5).FormattedValue) & "', "
                    Else
                        g_Comando = g_Comando & "Null, "
                    End If

                    'Numero
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(GrigliaRiferimenti.Rows(RiferimentoDocumento).Cells.Item(4).FormattedValue)) & "', "

                    'CodiceCommessaConvenzione
                    g_Comando = g_Comando & "'', "

                    'CodiceCUP
                    g_Comando = g_Comando & "'', "

                    'CodiceCIG
                    g_Comando = g_Comando & "'' "

                    g_Comando = g_Comando & ")"

                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()

                    Comando.Dispose()

                    AggiornaGrigliaRiferimentiDocumenti(g_IndiceFatturaDaEsportareInviare)

                End If

            End If

            ' Each row that raised any error counts once, and Err is cleared so the next row
            ' starts clean. For example, three failing rows out of ten give a message reporting 3.
            If Err.Number <> 0 Then
                InserimentiDDTFalliti = InserimentiDDTFalliti + 1
                Err.Clear()
            End If

        Next

        ' The grid reload and ControllaErrori run even when no row was inserted, so the checks
        ' reflect the current saved references.
        AggiornaGrigliaRiferimentiDocumenti(g_IndiceFatturaDaEsportareInviare)
        ControllaErrori()

        If InserimentiDDTFalliti > 0 Then
            MsgBox("Attenzione, non è stato possibile importare " & InserimentiDDTFalliti & " riferimenti DDT!", MsgBoxStyle.Exclamation)
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Scans the saved-reference grid in order, comparing column 2 (type) and column 4 (number)
    ''' without regard to case, and stops at the first match. An empty grid gives False. Callers
    ''' trim the number they pass, but the grid values are compared as they are.
    ''' </summary>
    Function EsistenzaDocumentoInGrigliaRiferimenti(ByVal TipoDocumento As String, ByVal NumeroDocumento As String) As Boolean
        Dim EsisteInGriglia As Boolean = False
        For CicloInserimentoRiferimentoDocumento As Integer = 0 To GrigliaRiferimentiDocumenti.RowCount - 1
            If UCase(GrigliaRiferimentiDocumenti.Rows(CicloInserimentoRiferimentoDocumento).Cells.Item(2).FormattedValue) = UCase(TipoDocumento) And UCase(GrigliaRiferimentiDocumenti.Rows(CicloInserimentoRiferimentoDocumento).Cells.Item(4).FormattedValue) = UCase(NumeroDocumento) Then
                EsisteInGriglia = True
                Exit For
            End If
        Next
        EsistenzaDocumentoInGrigliaRiferimenti = EsisteInGriglia
    End Function

    ''' <summary>
    ''' Shows the association form first, then runs its loading and sizing routines in this order
    ''' and gives focus to its grid.
    ''' </summary>
    Private Sub ApriAssociazioni_Click(sender As Object, e As EventArgs) Handles ApriAssociazioni.Click
        F_AssociazioneDocumentiFatturaPA.Show()
        F_AssociazioneDocumentiFatturaPA.CaricaDocumentiInseriti()
        F_AssociazioneDocumentiFatturaPA.DimensionaGriglia()
        F_AssociazioneDocumentiFatturaPA.InserisciDati()
        F_AssociazioneDocumentiFatturaPA.DimensionaGrigliaDocumentiCollegati()
        F_AssociazioneDocumentiFatturaPA.CaricaAssociazioniRiga()
        F_AssociazioneDocumentiFatturaPA.Griglia.Focus()
    End Sub

    ''' <summary>
    ''' Progressive for multiple runs: the seconds elapsed since the fixed date, plus a counter that
    ''' grows by one on each call, so invoices handled within the same second still get different
    ''' values. Example: three calls at elapsed second S with the counter starting at 0 give S, S+1
    ''' and S+2, and the counter ends at 3. The result is passed to
    ''' CodificaProgressivoDiInvioBase62.
    ''' </summary>
    Function TrovaNuovoProgressivoFEPerInvioMultiplo() As String
        Dim SecondiInDecimaliDaProgressivo As Long
        ' With the counter at 0 both branches give the same value.
        If PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture = 0 Then
            'da secondi in decimali
            SecondiInDecimaliDaProgressivo = DateDiff(DateInterval.Second, DateValue("01/01/2019"), Now)
        Else
            'da secondi in decimali
            SecondiInDecimaliDaProgressivo = DateDiff(DateInterval.Second, DateValue("01/01/2019"), Now) + PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture
        End If

        'incrementiamo PrimoSecondoPerProgressivoInvio
        PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture = PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture + 1

        TrovaNuovoProgressivoFEPerInvioMultiplo = CodificaProgressivoDiInvioBase62(SecondiInDecimaliDaProgressivo)

    End Function

    ''' <summary>
    ''' Export path: checks the licence, asks before going on with pending messages or missing
    ''' supplier references, then writes into the folder typed in PercorsoFile.
    ''' TipoDiPulsanteCliccato is set first because EsportaFileXML reads it.
    ''' </summary>
    Sub Esporta_Click(sender As Object, e As EventArgs) Handles Esporta.Click

        TipoDiPulsanteCliccato = "Esporta"

        ' Without activation the licence dialog is shown and nothing is exported.
        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' Any text in Messaggi triggers the question, and No is the default button.
        If Trim(Messaggi.Text) <> "" Then
            If MsgBox("Attenzione sono presenti errori nella fattura elettronica, procedere ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If Directory.Exists(PercorsoFile.Text) = False Then
            MsgBox("Attenzione, percorso di destinazione inesistente!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Warns only when both reference fields share the back colour of NomeFileBlocco01 and no
        ' reference is saved in the grid.
        If NumeroRiferimentiDocumenti.BackColor = NomeFileBlocco01.BackColor And DataRiferimentiDocumenti.BackColor = NomeFileBlocco01.BackColor And GrigliaRiferimentiDocumenti.RowCount = 0 Then
            If MsgBox("Attenzione, non sono stati inseriti i riferimenti del documento del fornitore, continuare ugualmente?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                DataRiferimentiDocumenti.Focus()
                Exit Sub
            End If
        End If

        Cursor = Cursors.WaitCursor
        EsportaFileXML(PercorsoFile.Text)
        Cursor = Cursors.Default

        ' A failed XML build stops here, before logging and the success message.
        If ErroreCreazioneXML = True Then Exit Sub

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Esportazione in XML del documento (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & ")", False)

        MsgBox("Esportazione Effettuata!" & vbCr & "(è consigliato controllare il contenuto del file esportato)", MsgBoxStyle.Information)
        If MsgBox("Aprire il file creato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Opens the file with the default program the system associates with .xml files.
            System.Diagnostics.Process.Start(g_NomeFileFatturaElettronicaPADaEsportare)
        End If

    End Sub

    ''' <summary>
    ''' Send path: the same checks as Esporta, plus the web service maintenance flag, the user block
    ''' and an explicit confirmation that the step cannot be undone. It exports into the temporary
    ''' folder and then sends that file.
    ''' </summary>
    Sub Invia_Click(sender As Object, e As EventArgs) Handles Invia.Click

        TipoDiPulsanteCliccato = "Invio"

        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If g_WebServiceInManutenzione = True Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Fatture EvnoLin
        If UtenteXPlainDaBloccare(g_CodiceCliente2CSolution) = True Then
            MsgBox("Utente non abilitato al servizio di invio delle fatture elettroniche!" & vbLf & vbCr & "Contattare EvnoLin a info@assistenza.example", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Trim(Messaggi.Text) <> "" Then
            If MsgBox("Attenzione sono presenti errori nella fattura elettronica, procedere ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If NumeroRiferimentiDocumenti.BackColor = NomeFileBlocco01.BackColor And DataRiferimentiDocumenti.BackColor = NomeFileBlocco01.BackColor And GrigliaRiferimentiDocumenti.RowCount = 0 Then
            If MsgBox("Attenzione, non sono stati inseriti i riferimenti del documento del fornitore, continuare ugualmente?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                DataRiferimentiDocumenti.Focus()
                Exit Sub
            End If
        End If

        If MsgBox("Fattura elettronica: " & Path.GetFileName(g_NomeFileFatturaElettronicaPADaEsportare) & vbCrLf & vbCrLf & "Attenzione, operazione irreversibile!" & vbCrLf & vbCrLf & "Eseguire le seguenti operazioni?" & vbCrLf & "- Firma digitale" & vbCrLf & "- Invio allo Sdi" & vbCrLf & "- Conservazione", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' Because TipoDiPulsanteCliccato is "Invio", EsportaFileXML empties this folder before
        ' writing.
        EsportaFileXML(g_PercorsoCartella2CSolFileDaInviareTemp)
        ' The send is attempted even after a failed export; InviaFatturaAlloSdi checks
        ' ErroreCreazioneXML and the file's existence itself.
        InviaFatturaAlloSdi(g_NomeFileFatturaElettronicaPADaEsportare)
        Cursor = Cursors.Default

        ' The local status update runs only for an activated user with a customer code, when the
        ' helper executable sits next to the application and is not already running. The
        ' notification timer is restarted only if automatic notifications are ticked.
        If g_Attivato = True Then
            If g_CodiceCliente2CSolution <> "" Then
                If File.Exists(My.Application.Info.DirectoryPath & "\AggiornaSituazioneLocaleFE.exe") = True Then
                    If EseguibileInEsecuzione("AggiornaSituazioneLocaleFE.exe") = False Then
                        EseguiAggiornamentoFESuDBLocale()

                        'Se sono attive le notifiche automatiche riavviamo il timer per il controllo delle notifiche
                        If F_PrimoAvvio.NotificheFEAutomatiche.Checked = True Then
                            F_PrimoAvvio.TimerNotificheFE.Enabled = True
                            F_PrimoAvvio.TimerNotificheFE.Start()
                        End If

                    End If
                End If
            End If
        End If

        ' Logging and dialogs happen only in a single send; a multiple run reads
        ' InvioFEAvvenutoConSuccesso and the error file instead. The form closes on success and
        ' stays open after a failure so the user can retry.
        If g_InviaEsportaFattura = "" Then
            If InvioFEAvvenutoConSuccesso = True Then
                If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Invio XML del documento allo Sdi (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & ")", False)
                MsgBox("Invio effettuato con successo!", MsgBoxStyle.Information)
                Me.Close()
            Else
                If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Tentativo non riuscito di invio XML del documento allo Sdi (" & TipoDocumento.Text & " N° " & NumeroDocumento.Text & " " & SerieDocumento.Text & " del " & DataDocumento.Text & ")", False)
                MsgBox("Invio non effettuato!", MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Chooses the progressive, records it in the support table, builds the file name and writes
    ''' the XML into PercorsoFileTMP. The branches depend on TipoDiPulsanteCliccato and on
    ''' g_InviaEsportaFattura.
    ''' </summary>
    Public Sub EsportaFileXML(ByVal PercorsoFileTMP As String)

        If TipoDiPulsanteCliccato = "Invio" Then
            ' Reset here so that a failed first send puts the progressive back to "".
            ProgressivoPrecedente = ""
            'Cancelliamo il contenuto della cartella temporanea
            'Perché potrebbero essere rimasi dei file errati in precedenza esportati
            CancellaContenutoCartella(g_PercorsoCartella2CSolFileDaInviareTemp)
        End If

        ' An export keeps any progressive already in the field. Only an empty field gets a new
        ' one, which is inserted in the support table.
        If TipoDiPulsanteCliccato = "Esporta" Or g_InviaEsportaFattura = "Esporta" Then
            If Trim(ProgressivoInvioTrasmissione.Text) = "" Then
                If g_InviaEsportaFattura <> "" Then
                    ProgressivoInvioTrasmissione.Text = TrovaNuovoProgressivoFEPerInvioMultiplo()
                Else
                    ProgressivoInvioTrasmissione.Text = TrovaNuovoProgressivoFE()
                End If

                'Tabella di Supporto
                InserisciModificaCancellaProgressivo("Inserisci", ProgressivoInvioTrasmissione.Text, g_IndiceFatturaDaEsportareInviare, ProgressivoInvioTrasmissione.Text, TipoDocumento.Text & " n° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text)
            End If
            'Non modifichiamo il Progressivo d'Invio perché prendiamo quello presente in Fatture
            'Il fatto che si stia effettuando l'esportazione senza Invia, non bisogna modificare il progressivo d'invio
        End If

        ' Send cases. An empty field gets a new progressive. When the document already has a sent
        ' progressive, a new one is taken for the resend and the sent one is kept in
        ' ProgressivoPrecedente. Otherwise the current value is reused and remembered.
        ' InviaFatturaAlloSdi relies on ProgressivoPrecedente to restore the record if sending
        ' fails.
        If TipoDiPulsanteCliccato = "Invio" Or g_InviaEsportaFattura = "Invia" Then
            If ProgressivoInvioTrasmissione.Text = "" Then

                ' Several invoices sent in one run (F_InvioMultiploFatture) must not share a second.
                ProgressivoInvioTrasmissione.Text = If(g_InviaEsportaFattura <> "", TrovaNuovoProgressivoFEPerInvioMultiplo(), TrovaNuovoProgressivoFE())

                'Tabella di Supporto
                InserisciModificaCancellaProgressivo("Inserisci", ProgressivoInvioTrasmissione.Text, g_IndiceFatturaDaEsportareInviare, ProgressivoInvioTrasmissione.Text, TipoDocumento.Text & " n° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text)
            Else
                'Modifica aggiunta reinvio da solo su progressivo già caricato
                If LabelProgressivoInvioFEInviato.Text <> "" Then
                    ' TrovaNuovoProgressivoFE is used here in every case, including a multiple
                    ' run.
                    ProgressivoInvioTrasmissione.Text = TrovaNuovoProgressivoFE()
                    ProgressivoPrecedente = Trim(LabelProgressivoInvioFEInviato.Text)
                    InserisciModificaCancellaProgressivo("Modifica", ProgressivoInvioTrasmissione.Text, g_IndiceFatturaDaEsportareInviare, ProgressivoInvioTrasmissione.Text, TipoDocumento.Text & " n° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text)
                Else
                    'Qui dovremmo essere nel caso in cui si sta reinviando (subito dopo invio) senza aver cambiato progressivo
                    'oppure in caso in cui si stia normalmente inviando
                    ProgressivoPrecedente = ProgressivoInvioTrasmissione.Text
                    InserisciModificaCancellaProgressivo("Modifica", ProgressivoInvioTrasmissione.Text, g_IndiceFatturaDaEsportareInviare, ProgressivoInvioTrasmissione.Text, TipoDocumento.Text & " n° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text)
                End If
            End If
        End If

        ' The third block of the file name is the progressive just chosen.
        NomeFileBlocco03.Text = ProgressivoInvioTrasmissione.Text


        'Inizio Abbiamo effettuato invio multiplo perreinviare nel caso in cui la prima esportazione sia andata male.
        'Invia o "Esporta"
        'a livello globale g_NomeFileFatturaElettronicaPADaEsportare prende un nome diverso in base a cosa sia
        If g_InviaEsportaFattura = "Esporta" Then

            ' In a multiple export the file is named after type, number and series; for example
            ' "Fattura", "12" and "A" give "Fattura_12A.xml". In every other case the name is
            ' block 01, block 02, "_" and the progressive.
            g_NomeFileFatturaElettronicaPADaEsportare = TipoDocumento.Text & "_" & NumeroDocumento.Text & SerieDocumento.Text & ".xml"

        Else

            g_NomeFileFatturaElettronicaPADaEsportare = NomeFileBlocco01.Text & NomeFileBlocco02.Text & "_" & NomeFileBlocco03.Text & ".xml"

        End If
        'Fine Abbiamo effettuato invio multiplo perreinviare nel caso in cui la prima esportazione sia andata male.

        g_NomeFileFatturaElettronicaPADaEsportare = PercorsoFileTMP & "\" & g_NomeFileFatturaElettronicaPADaEsportare

        ' FSM10 goes to the simplified writer; every other format goes to EsportaXML.
        If FormatoTrasmissione.Text = "FSM10" Then
            EsportaXMLSemplificato(g_NomeFileFatturaElettronicaPADaEsportare)
        Else
            EsportaXML(g_NomeFileFatturaElettronicaPADaEsportare)
        End If

        If TipoDiPulsanteCliccato = "Esporta" Or g_InviaEsportaFattura = "Esporta" Then

            ' Errors while updating the stylesheet are ignored, so they cannot fail an export that
            ' has already been written. Formats not listed use the FatturaPR style.
            On Error Resume Next

            Select Case FormatoTrasmissione.Text
                Case "FPA12"
                    AggiornaCSSPerVisualizzazioneXML(Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaPA")
                Case "FPR12"
                    AggiornaCSSPerVisualizzazioneXML(Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaPR")
                Case "FSM10"
                    AggiornaCSSPerVisualizzazioneXML(Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaSemplificata")
                Case Else
                    AggiornaCSSPerVisualizzazioneXML(Path.GetDirectoryName(g_NomeFileFatturaElettronicaPADaEsportare), "FatturaPR")
            End Select

            On Error GoTo 0

        End If

    End Sub

    ''' <summary>
    ''' Sends the exported file to the hub (which signs it, passes it to the SdI and keeps it). On
    ''' success the progressive is recorded as sent; on failure the previous progressive is put back
    ''' and the reason is shown, or written to the error file in a multiple send.
    ''' </summary>
    Public Sub InviaFatturaAlloSdi(ByVal NomeFileTMP As String)
        ' Risposta empty means success; any text is the failure reason. IdHub is passed to the
        ' send call and then shown in the status label.
        Dim Risposta As String
        Dim IdHub As String = ""

        ' Reset at the start so a success from an earlier call never carries over.
        InvioFEAvvenutoConSuccesso = False

        ' A failed or missing file is turned into a failure reason, so the failure branch runs
        ' without calling the send.
        If ErroreCreazioneXML = True Or File.Exists(NomeFileTMP) = False Then
            Risposta = "File della fattura elettronica non creato."
        Else
            Risposta = F_InviaFatturaXML2CSolution.InviaFileAlloSdi(NomeFileTMP, IdHub)
        End If

        If Risposta = "" Then
            InvioFEAvvenutoConSuccesso = True
            ' Records the progressive as sent and shows it in the label. EsportaFileXML checks
            ' that label on a later send to decide whether to take a new progressive.
            InserisciModificaCancellaProgressivo("InserisciProgressivoInviato", Trim(ProgressivoInvioTrasmissione.Text), g_IndiceFatturaDaEsportareInviare, "", "")
            LabelProgressivoInvioFEInviato.Text = Trim(ProgressivoInvioTrasmissione.Text)
            LabelStatoFE.Text = "Inviata (Id " & IdHub & ")"
        Else
            ' The number goes back to what it was before this attempt ("" for a first send).
            InserisciModificaCancellaProgressivo("Modifica", Trim(ProgressivoInvioTrasmissione.Text), g_IndiceFatturaDaEsportareInviare, ProgressivoPrecedente, TipoDocumento.Text & " n° " & NumeroDocumento.Text & SerieDocumento.Text & " del " & DataDocumento.Text)
            ' The support record is set back to ProgressivoPrecedente, so a failed attempt does
            ' not leave the new number recorded against the document.
            LabelStatoFE.Text = "Non inviata"
            If g_InviaEsportaFattura <> "" Then
                ScriviErroreInTXT((g_DescrizionwFatturaDaEsportareInviare), "- Invio non riuscito: " & Risposta)
            Else
                MsgBox("Invio non riuscito:" & vbCrLf & Risposta, MsgBoxStyle.Critical)
            End If
        End If
    End Sub

End Class
