' Holds part of the record form's behaviour. Key and focus handlers clean up the discount and
' withholding fields, bold the chosen customer-type option, and set the shared Modificato flag
' when an edit should count as a change. The web-service button checks the VAT number and may load
' an existing record. It then copies into the fields the results that the download routines leave
' in global variables, and for an enabled configuration it also shows a rating report. Other
' handlers reload the destination-zone combo through ConnessioneDB, and propose the next
' destination code from a helper grid that merges database codes with Griglia.
Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    ' VARIABILE UTILIZZA PER CAPIRE SE IL CONTENUTO DELLA MASCHERA E' STATO MODIFICATO OD E' IDENTICO
    ' A QUELLO VISUALIZZATO

    Private Sub DicituraIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DicituraIva.KeyPress
        If Asc(e.KeyChar) = 13 Then e.Handled = True
        ' Handled is set straight from the test, so any key other than Enter ends with Handled
        ' False whatever the line above did.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13 'BLOCCA IL SUONO DEL BEEP
    End Sub

    ''' <summary>
    ''' TextChanged also fires when code assigns Text, so filling this box from code sets Modificato
    ''' too.
    ''' </summary>
    Private Sub DicituraIva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DicituraIva.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' The option's font only turns bold when this control is itself checked; when it is unchecked
    ''' while another option stays checked, nothing changes here and the bolding comes from the
    ''' handler of the option that became checked.
    ''' </summary>
    Private Sub AziendaPrivata_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AziendaPrivata.CheckedChanged
        If PubblicaAmministrazione.Checked = False And AziendaPrivata.Checked = False And UtentePrivato.Checked = False Then
            AziendaPrivata.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            PubblicaAmministrazione.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            UtentePrivato.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        ElseIf AziendaPrivata.Checked = True Then
            AziendaPrivata.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            PubblicaAmministrazione.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            UtentePrivato.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as AziendaPrivata_CheckedChanged, with this option as the one made bold.
    ''' </summary>
    Private Sub PubblicaAmministrazione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PubblicaAmministrazione.CheckedChanged
        If PubblicaAmministrazione.Checked = False And AziendaPrivata.Checked = False And UtentePrivato.Checked = False Then
            AziendaPrivata.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            PubblicaAmministrazione.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            UtentePrivato.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        ElseIf PubblicaAmministrazione.Checked = True Then
            PubblicaAmministrazione.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            AziendaPrivata.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            UtentePrivato.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Same rule again: with all three unchecked every label goes regular, otherwise only a checked
    ''' UtentePrivato is bolded.
    ''' </summary>
    Private Sub UtentePrivato_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UtentePrivato.CheckedChanged
        If PubblicaAmministrazione.Checked = False And AziendaPrivata.Checked = False And UtentePrivato.Checked = False Then
            AziendaPrivata.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            PubblicaAmministrazione.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            UtentePrivato.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        ElseIf UtentePrivato.Checked = True Then
            UtentePrivato.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
            AziendaPrivata.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
            PubblicaAmministrazione.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub Indice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indice.SelectedIndexChanged
        'ACCADE ANCHE MENTRE CARICO LA COMBO E QUANDO L'ANAGRAFICA E' VUOTA
    End Sub

    ''' <summary>
    ''' Toggling split payment only flags the form as changed; unlike the other check options, its
    ''' font does not change.
    ''' </summary>
    Private Sub SplitPayment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitPayment.CheckedChanged
        Modificato = True
    End Sub

    ' PROCEDURA UTILIZZATA PER MODIFICARE I DATI ANAGRAFICI TRAMITE WEB SERVICE
    Private Sub AggiornaAnagraficaWebService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaAnagraficaWebService.Click
        ' Starts as False and stays False when an archive match is offered, so that branch skips
        ' both the download and the report prompt, whatever the user answers.
        Dim PartitaIvaTrovata As Boolean
        Dim Risposta As Integer
        Dim PIVA As String

        ' From here on, any runtime error, including one inside the web calls, is skipped and the
        ' next statement runs, so the cursor reset at the end is still reached.
        On Error Resume Next

        ' In a copy that is not activated, the licence form is closed and reopened modally, and
        ' the procedure returns before any field is touched.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation, "Ricerca Web dati anagrafica - Versione BETA")
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If g_AggiornamentoDatiAnagraficaTramiteWebService = False Then
            Exit Sub
        End If

        ' Every early exit after this point puts the default cursor back before leaving.
        Me.Cursor = Cursors.WaitCursor

        ' Eleven characters are taken as they are; thirteen are read as a two-letter country
        ' prefix plus the number, with the prefix uppercased, e.g. "it" followed by eleven digits
        ' becomes "IT" followed by the same digits. Any other length ends quietly.
        If Len(Trim(PartitaIva.Text)) = 11 Then
            PIVA = Trim(PartitaIva.Text)
        ElseIf Len(Trim(PartitaIva.Text)) = 13 Then
            PIVA = UCase(Mid(Trim(PartitaIva.Text), 1, 2)) & Mid(Trim(PartitaIva.Text), 3, Len(Trim(PartitaIva.Text)))
        Else
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' A number that fails ControllaPIVA ends the procedure without a message.
        If ControllaPIVA(PIVA) = False Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' A positive Indice means a saved record is on screen, so the number is taken as that
        ' record's own and the download is offered at once; otherwise the archive is searched by
        ' VAT number first.
        If Val(Indice.Text) > 0 Then
            PartitaIvaTrovata = True
        Else
            If CercaAnagraficaDa("PartitaIva") = True Then
                Risposta = MsgBox("La partita iva esiste corrisponde ad un'anagrafica presente in archivio, caricarla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                ' Loading the matching record leaves PartitaIvaTrovata False, so nothing is
                ' downloaded over the data just loaded.
                If Risposta = MsgBoxResult.Yes Then
                    CaricaDatiAnagrafica("PartitaIva")
                End If
            Else
                PartitaIvaTrovata = True
            End If
        End If

        If PartitaIvaTrovata = True Then
            ' DefaultButton2 makes No the default, so pressing Enter does not overwrite the
            ' fields.
            Risposta = MsgBox("Scaricare dal web i dati relativi alla partita iva inserita?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + _
                              MsgBoxStyle.DefaultButton2, "Ricerca Web dati anagrafica - Versione BETA")

            If Risposta = MsgBoxResult.Yes Then
                ' The download routine reports through global variables; fields are copied only
                ' when the outcome is "Positivo", and Cognome and Nome are blanked so the record
                ' keeps only the downloaded company name.
                ScaricaDatiAnagraficiDaWebService(PIVA)
                If g_EsitoRichiestaDatiAnagraficiWebService = "Positivo" Then
                    RagioneSociale.Text = g_RagioneSocialeWebService
                    Cognome.Text = ""
                    Nome.Text = ""
                    Indirizzo.Text = g_IndirizzoWebService
                    Cap.Text = g_CapWebService
                    Comune.Text = g_ComuneWebService
                    Provincia.Text = g_ProvinciaWebService
                    CodiceFiscale.Text = g_CodiceFiscaleWebService
                End If
            End If

            'PER L'UTENTE MASTER CHE HA ATTIVATO IL SERVIZIO CREDITSAFE
            If PartitaIvaAbilitataAScaricareReportCreditSafe(g_PartitaIvaInseritaInConfigurazioni) = True Then
                ' This offer does not depend on the answer to the download prompt, and whether it
                ' appears is decided by the VAT number set in the configuration, not the one
                ' typed.
                Risposta = MsgBox("Visualizzare i dati aggiuntivi relativi alla partita iva inserita?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)

                If Risposta = MsgBoxResult.Yes Then
                    ' The report also comes back in globals; risk and rating are always shown,
                    ' while the start date and production value appear only when not empty, which
                    ' gives four message layouts, e.g. an empty date with a production value uses
                    ' the third layout.
                    ScaricaReportAziendaleWebService(PIVA)
                    If g_EsitoRichiestaReportAnagraficiWebService = "Positivo" Then
                        If g_DataRegistrazionePartitaIva <> "" Then
                            If g_ValoreUltimaProduzione <> "" Then
                                ' The production value is converted to a number and formatted with
                                ' g_DecimaliValuta decimals plus the euro sign before display.
                                MsgBox("Data inizio: " & g_DataRegistrazionePartitaIva & vbLf & vbCr & _
                                       "Valore Produzione: " & FormatNumber(ConvertiInNumero(g_ValoreUltimaProduzione), g_DecimaliValuta) & " €" & vbLf & vbCr & _
                                       "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & _
                                       "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)
                            Else
                                MsgBox("Data inizio: " & g_DataRegistrazionePartitaIva & vbLf & vbCr & _
                                       "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & _
                                       "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)
                            End If
                        Else
                            If g_ValoreUltimaProduzione <> "" Then
                                MsgBox("Valore Produzione: " & FormatNumber(ConvertiInNumero(g_ValoreUltimaProduzione), g_DecimaliValuta) & " €" & vbLf & vbCr & _
                                       "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & _
                                       "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)
                            Else
                                MsgBox("Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & _
                                       "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Puts the cursor back, then returns focus to the VAT box with the caret after its last
        ' character.
        Me.Cursor = Cursors.Default

        PartitaIva.Focus()
        PartitaIva.SelectionStart = PartitaIva.Text.Length

        ' Turns off the Resume Next handling that was set at the top.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' One-shot timer: on its first tick it shows the web button when the feature is enabled,
    ''' narrowing PartitaIva to 121 to make room, then stops itself so this runs only once.
    ''' </summary>
    Private Sub TimerAggiornamentoAnagraficaTramiteWebService_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerAggiornamentoAnagraficaTramiteWebService.Tick
        If g_AggiornamentoDatiAnagraficaTramiteWebService = True Then
            AggiornaAnagraficaWebService.Visible = True
            PartitaIva.Width = 121
        End If
        TimerAggiornamentoAnagraficaTramiteWebService.Stop()
        TimerAggiornamentoAnagraficaTramiteWebService.Enabled = False
    End Sub

    Private Sub ConfiguraZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguraZone.Click
        ' Disposing the default instance makes the next reference create a fresh F_DatiCombo;
        ' errors during Dispose are ignored.
        On Error Resume Next
        F_DatiCombo.Dispose()
        On Error GoTo 0

        F_DatiCombo.LabelTitolo.Text = "Zone Assistenza"
        ' F_DatiCombo reads g_RiferimentoCombo to know which list to edit; it is cleared once the
        ' modal dialog returns.
        g_RiferimentoCombo = "Zone_Assistenza"  'CONTIENE IL CAMPO CHE DEVO GESTIRE IN COMBO, GLI ALTRI LI AGGIORNO DA QUI
        AggiornaComboZone = True
        F_DatiCombo.ShowDialog()
        g_RiferimentoCombo = ""                 'CONTIENE IL CAMPO DELLE COMBO CHIUSE
    End Sub

    ' PER AGGIORNARE LA COMBO DELLE ZONE DELLA DESTINAZIONI A SEGUITO DI MODIFICHE
    Public Sub CaricaComboZone()
        ' Errors are ignored, so a failed query leaves the combo with just its blank entry and the
        ' restored text.
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim MyRead As OleDb.OleDbDataReader
        Dim Zona As String

        ' The current text is saved and put back after the list is rebuilt, so the zone shown
        ' survives the reload.
        Zona = ZonaDestinazione.Text

        ZonaDestinazione.Text = ""
        ZonaDestinazione.Items.Clear()
        ' The leading empty item lets the user choose no zone.
        ZonaDestinazione.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'Zone_Assistenza' ORDER BY NumeroRiga"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        MyRead = Comando.ExecuteReader()

        If MyRead IsNot Nothing AndAlso MyRead.HasRows = True Then
            Do While (MyRead.Read())
                ' Rows come in NumeroRiga order, and blank descriptions are left out of the list.
                If MyRead("Descrizione") <> "" Then ZonaDestinazione.Items.Add(MyRead("Descrizione"))
            Loop
        End If
        MyRead.Close()

        ZonaDestinazione.Text = Zona

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Copies the record's fiscal address into the destination fields, unchecks Predefinita and
    ''' empties RigaSelezionata, which CodiceDestinazioneEsistente reads as a row index.
    ''' </summary>
    Private Sub CopiaDatiFiscali_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CopiaDatiFiscali.LinkClicked
        RagioneSocialeDestinazione.Text = RagioneSociale.Text
        IndirizzoDestinazione.Text = Indirizzo.Text
        CapDestinazione.Text = Cap.Text
        ComuneDestinazione.Text = Comune.Text
        ProvinciaDestinazione.Text = Provincia.Text
        StatoDestinazione.Text = Stato.Text
        Predefinita.Checked = False
        RigaSelezionata.Text = ""
    End Sub

    Private Sub PercentualeCalcoloRitenuta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeCalcoloRitenuta.KeyPress
        ' A typed period becomes a comma, the decimal separator these percentage fields work with.
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
    End Sub

    Private Sub RitenutaAcconto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RitenutaAcconto.KeyPress
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
    End Sub

    Private Sub PercentualeCalcoloRitenuta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeCalcoloRitenuta.LostFocus
        ' On leaving, the text is replaced by its converted number, and anything outside 0 to 100
        ' is blanked, e.g. 150 leaves the field empty.
        PercentualeCalcoloRitenuta.Text = ConvertiInNumero(PercentualeCalcoloRitenuta.Text)
        If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) > 100 Or ConvertiInNumero(PercentualeCalcoloRitenuta.Text) < 0 Then PercentualeCalcoloRitenuta.Text = ""
    End Sub

    Private Sub RitenutaAcconto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RitenutaAcconto.LostFocus
        ' Same conversion and 0 to 100 check as the calculation percentage.
        RitenutaAcconto.Text = ConvertiInNumero(RitenutaAcconto.Text)
        If ConvertiInNumero(RitenutaAcconto.Text) > 100 Or ConvertiInNumero(RitenutaAcconto.Text) < 0 Then RitenutaAcconto.Text = ""
    End Sub

    Private Sub RitenutaAcconto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RitenutaAcconto.TextChanged
        Modificato = True
    End Sub

    Private Sub PercentualeCalcoloRitenuta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeCalcoloRitenuta.TextChanged
        Modificato = True
    End Sub

    Private Sub ApplicaRitenutaATutteLeRighe_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ApplicaRitenutaATutteLeRighe.MouseUp
        ' Only a mouse release flags the change; the CheckedChanged handler below just sets the
        ' font, so assigning Checked from code does not mark the form modified.
        Modificato = True
    End Sub

    Private Sub ApplicaRitenutaATutteLeRighe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplicaRitenutaATutteLeRighe.CheckedChanged
        If ApplicaRitenutaATutteLeRighe.Checked = True Then
            ApplicaRitenutaATutteLeRighe.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        Else
            ApplicaRitenutaATutteLeRighe.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    Private Sub Etichette_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Etichette.Click
        'RICORDATI DI DEFINIRE IN PRIMO LUOGO DA DOVE VIENI
        g_ChiChiamaStampaEtichetteNEW = Me.Name

        F_StampaEtichetteNEW.Dispose()
        F_StampaEtichetteNEW.ShowDialog()
    End Sub

    Private Sub ProponiCodiceDestinazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProponiCodiceDestinazione.Click
        Dim Codice As String

        ' The helper grid is rebuilt and refilled, then sorted descending, so row 0 holds the
        ' highest code; the four-digit zero padding makes text order match numeric order.
        DimensionaGrigliaDestinazioni()
        InserisciCodiciInGriglia()

        If GrigliaCodiciDestinazioni.RowCount > 0 Then
            ' The top cell is converted with ConvertiInNumero, incremented and padded behind "D",
            ' e.g. a converted value of 7 gives D0008.
            Codice = "D" & Format(ConvertiInNumero(GrigliaCodiciDestinazioni.Rows(0).Cells(0).FormattedValue) + 1, "0000")
        Else
            Codice = "D0001"
        End If

        ' If the proposed code is already taken, some codes do not follow the D plus four digits
        ' pattern, so a warning is shown instead of a proposal.
        If CodiceDestinazioneEsistente(Codice) = True Then
            MsgBox("Non è possibile proporre un nuovo codice destinazione in quanto non è stato sempre utilizzato lo stesso standard!", MsgBoxStyle.Exclamation)
        Else
            CodiceDestinazione.Text = Codice
            RagioneSocialeDestinazione.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Collects destination codes from every other record, since the query excludes the current
    ''' Indice, and then adds the codes in Griglia, so this record's codes come from the on-screen
    ''' grid; a new record with Indice 0 reads all saved codes.
    ''' </summary>
    Public Sub InserisciCodiciInGriglia()
        Dim Comando As New OleDb.OleDbCommand
        Dim MyRead As OleDb.OleDbDataReader
        Dim x, NumeroRighe As Integer
        Dim Query As String

        Query = "Select CodiceDestinazione FROM TabellaDestinazioniAnagrafica Where CodiceDestinazione <> '' and IndiceAnagrafica <> " & Val(Indice.Text) & " "
        ' For a cloud archive, the query is passed through TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)

        Comando.CommandText = Query
        Comando.Connection = ConnessioneDB

        MyRead = Comando.ExecuteReader()

        If MyRead.HasRows = True Then
            Do While (MyRead.Read())
                GrigliaCodiciDestinazioni.Rows.Add()
                GrigliaCodiciDestinazioni.Rows(GrigliaCodiciDestinazioni.RowCount - 1).Cells(0).Value = MyRead("CodiceDestinazione")

            Loop
        End If
        MyRead.Close()

        If Griglia.RowCount > 0 Then
            NumeroRighe = Griglia.RowCount - 1

            For x = 0 To NumeroRighe Step 1
                GrigliaCodiciDestinazioni.Rows.Add()
                GrigliaCodiciDestinazioni.Rows(GrigliaCodiciDestinazioni.RowCount - 1).Cells(0).Value = Griglia.Rows(x).Cells(0).FormattedValue
            Next
        End If

        ' The sort compares cell text in descending order; ProponiCodiceDestinazione relies on
        ' this to read row 0.
        GrigliaCodiciDestinazioni.Sort(GrigliaCodiciDestinazioni.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        GrigliaCodiciDestinazioni.ClearSelection()
    End Sub

    ''' <summary>
    ''' Rebuilds the helper grid from scratch as one unbound, fill-width "Codice" column before
    ''' InserisciCodiciInGriglia adds rows.
    ''' </summary>
    Public Sub DimensionaGrigliaDestinazioni()
        Dim NomeColonna As DataGridViewTextBoxColumn

        GrigliaCodiciDestinazioni.DataSource = Nothing
        GrigliaCodiciDestinazioni.RowCount = 1
        GrigliaCodiciDestinazioni.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaCodiciDestinazioni.ColumnCount = 0
        GrigliaCodiciDestinazioni.Refresh()
        GrigliaCodiciDestinazioni.AutoGenerateColumns = False

        NomeColonna = New DataGridViewTextBoxColumn
        NomeColonna.HeaderText = "Codice"
        NomeColonna.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GrigliaCodiciDestinazioni.Columns.Insert(0, NomeColonna)

        GrigliaCodiciDestinazioni.ClearSelection()
    End Sub

    ''' <summary>
    ''' Returns True when the code is in any Griglia row other than the one whose index is in
    ''' RigaSelezionata, or anywhere in the helper grid; otherwise it falls through and returns the
    ''' default False.
    ''' </summary>
    Public Function CodiceDestinazioneEsistente(ByVal CodiceTMP) As Boolean
        Dim X As Integer

        For X = 0 To Griglia.RowCount - 1 Step 1
            If Griglia.Rows(X).Cells(0).FormattedValue = CodiceTMP And Val(RigaSelezionata.Text) <> X Then
                CodiceDestinazioneEsistente = True
                Exit Function
            End If
        Next X

        For X = 0 To GrigliaCodiciDestinazioni.RowCount - 1 Step 1
            If GrigliaCodiciDestinazioni.Rows(X).Cells(0).FormattedValue = CodiceTMP Then
                CodiceDestinazioneEsistente = True
                Exit Function
            End If
        Next X
    End Function

    'PER SELEZIONARE AUTOMATICAMENTE LO SCONTO IN TESTO
    Private Sub ScontoTEXT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoTEXT.KeyPress
        ' The period becomes a comma, and Enter moves focus to DescrizioneSpese instead of being
        ' passed on.
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","

        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            'QUANDO PREMO INVIO MI SPOSTO SUL CAMPO SUCCESSIVO
            DescrizioneSpese.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13 'BLOCCA IL SUONO DEL BEEP
    End Sub

    Private Sub ScontoTEXT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScontoTEXT.LostFocus
        ' The cleaned discount text becomes a single percentage in Sconto1, and Sconto2 is
        ' emptied, so a text discount replaces any two-step one; blank text clears both.
        ScontoTEXT.Text = PulisciStringaCampoScontoTEXT(ScontoTEXT.Text)
        If ScontoTEXT.Text <> "" Then
            Sconto1.Text = CalcolaValorePercentualeDaTesto(ScontoTEXT.Text)
            Sconto2.Text = ""
        Else
            Sconto1.Text = ""
            Sconto2.Text = ""
        End If
    End Sub

    Private Sub ScontoTEXT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScontoTEXT.TextChanged
        Modificato = True
    End Sub

    'PER PERMETTERE DI INDICARE AD UTENTE CHE SE CLICCA E TIENE CLICCATO IL CLIENTE IN ANAGRAFICA
    'POTRA' DECIDERE SE GENERARE SUBITO DUE DOCUMENTI CON LO STESSO CLICK
    Private Sub CreazioneMultiplaDocumenti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CreazioneMultiplaDocumenti.MouseUp
        ' As with the withholding option, only a mouse release marks the form modified.
        Modificato = True
    End Sub
End Class
