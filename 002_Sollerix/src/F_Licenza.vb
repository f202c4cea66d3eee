''' <summary>
''' Runs the licence activation, renewal and removal dialog for the current archive. The code can be
''' checked in two attempts driven by the Attivazione timer: AttivaLicenza_Click loads the
''' activation page and starts the timer, and Attivazione_Tick waits ten ticks before calling
''' VerificaLicenza1, which parses the web response. If that fails it waits again and calls
''' VerificaLicenza2, which reads the same licence rows from the SQL server. Both verifiers fill the
''' shared VDateAcquisti, PIvaTMP and RagioneSocialeTMP fields, derive the expiry from the purchase
''' dates, and write the partita IVA, the licence and the expiry through module-level helpers. On
''' success they set AttivazioneAvvenutaCorrettamente, which the timer reads to decide whether a
''' second attempt is needed.
''' </summary>
Public Class F_Licenza
    ''' <summary>
    ''' Set by WebBrowser1's DocumentCompleted handler and polled by VerificaLicenza1 to know when
    ''' the response page can be read.
    ''' </summary>
    Dim PaginaCaricata As Boolean
    ''' <summary>
    ''' Company name and partita IVA taken from the last parsed response or the last database row;
    ''' reused by the IVA checks and by ScriviPivaInConfigurazioni.
    ''' </summary>
    Dim RagioneSocialeTMP, PIvaTMP As String
    ''' <summary>
    ''' Activation page address plus the trimmed licence code, built in AttivaLicenza_Click and
    ''' reloaded by VerificaLicenza1.
    ''' </summary>
    Dim Pagina As String
    ''' <summary>
    ''' Set as soon as an activation or removal is attempted, even a failed one; Esci_Click uses it
    ''' to decide whether to warn about a restart or to hand over to database selection.
    ''' </summary>
    Dim EseguitaProceduraDiAttivazione As Boolean
    ''' <summary>
    ''' Verb prefixed to " licenza ..." on the AttivaLicenza button, restored there after every
    ''' attempt ends.
    ''' </summary>
    Dim DicituraLicenza As String
    ''' <summary>
    ''' Purchase dates as strings, kept only in column 1 of rows 1 to 50. Row 0 and column 0 are
    ''' never used, so at most 50 dates are kept and any extra ones are dropped.
    ''' </summary>
    Dim VDateAcquisti(50, 1) As String
    ''' <summary>
    ''' Reset to False at the start of VerificaLicenza1 and set True only at the end of a successful
    ''' verification; Attivazione_Tick reads it to choose between stopping and a second attempt.
    ''' </summary>
    Dim AttivazioneAvvenutaCorrettamente As Boolean
    ''' <summary>
    ''' Attempt state: "Tentativo1" while the web check is pending, "Tentativo2" once the database
    ''' fallback has been scheduled.
    ''' </summary>
    Dim TentativoTMP As String

    ''' <summary>
    ''' Clears rows 1 to 50 of column 1 so dates from an earlier attempt cannot survive into the
    ''' next expiry calculation.
    ''' </summary>
    Sub PulisciVettoreDateAcquisti()
        Dim I As Integer

        For I = 1 To 50
            VDateAcquisti(I, 1) = ""
        Next I
    End Sub


    '  -  EVENTI FORM  -
    Private Sub F_Licenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'ICONA FORM
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        On Error Resume Next
        Dim NomiTooltip As New ToolTip
        NomiTooltip.SetToolTip(Me.RimuoviCodice, "Rimuovi licenza dal database")

        If IPServerPrincipaleSQL = "" Or Len(IPServerPrincipaleSQL) > 20 Or Len(IPServerPrincipaleSQL) < 10 Or IPServerPrincipaleSQL = "0.0.0.0" Then
            'EVENTUALI CORREZZIONI DIRETTE SU SERVER
            If IPServerPrincipaleSQL = "0.0.0.0" Then
                MsgBox("Server in manutenzione, funzione non disponibile!", MsgBoxStyle.Exclamation)
            Else
                MsgBox("Impossibile comunicare con il server, riprovare più tardi!", MsgBoxStyle.Exclamation)
            End If
            Me.Close()
        End If

        Me.ProgressBar.Maximum = 10
        Me.ProgressBar.Minimum = 0
        Me.ProgressBar.Value = 0
        ArchivioInUso.Text = g_DBNome
        DatiLicenza.Text = ""
        Label4.Visible = False
        LabelIntestazionePlusCode.Visible = True
        PictureOk.Visible = False

        ' Three possible verbs: Rinnova when the first-start form is showing its renewal box,
        ' Modifica when the archive is already activated and that box is hidden, otherwise Attiva.
        DicituraLicenza = "Attiva"
        Acquista.Text = "«« Acquista subito la licenza! »»"
        If F_PrimoAvvio.GroupBoxRinnovoCodiceRimozionePubblicita.Visible = True Then
            DicituraLicenza = "Rinnova"
            Acquista.Text = "«« Rinnova subito la tua licenza! »»"
        End If

        If g_Attivato = True And F_PrimoAvvio.GroupBoxRinnovoCodiceRimozionePubblicita.Visible = False Then
            DicituraLicenza = "Modifica"
        End If
        AttivaLicenza.Text = DicituraLicenza & " licenza ..."


        ' On an activated archive the stored partita IVA and expiry are shown at once, and the
        ' already-active labels are displayed.
        If g_Attivato = True Then
            CaricaDatiLicenza()
            LabelArchivioGiaAttivo.Visible = True
            LabelIntestazioneLicenzaArchivio.Visible = True
        Else
            LabelArchivioGiaAttivo.Visible = False
            LabelIntestazioneLicenzaArchivio.Visible = False
        End If

        Acquista.Enabled = True
        Esci.Enabled = True
        On Error GoTo 0
    End Sub

    Private Sub Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esci.Click
        On Error Resume Next
        Me.Close()

        ' A change made from the normal menu takes effect only after a restart, so the user is
        ' warned. The warning appears only if a procedure ran, whether it succeeded or not.
        If g_ChiamoLicenzaDaPrimoAvvio = False And EseguitaProceduraDiAttivazione = True Then
            MsgBox("Attenzione, le modifiche apportate saranno applicate al riavvio del software...", MsgBoxStyle.Exclamation)
        End If

        ' When opened from the first-start flow, the dialog moves on to database selection.
        ' g_PuoiChiudereFormPrimoAvvio is raised only around the Close call on F_PrimoAvvio and
        ' cleared right after it.
        If g_ChiamoLicenzaDaPrimoAvvio = True And EseguitaProceduraDiAttivazione = True Then
            g_ChiamoLicenzaDaPrimoAvvio = False
            F_SelezioneDatabase.Show()
            g_PuoiChiudereFormPrimoAvvio = True
            F_PrimoAvvio.Close()
            g_PuoiChiudereFormPrimoAvvio = False
        End If
        On Error GoTo 0
    End Sub

    Private Sub AttivaLicenza_Click(sender As Object, e As EventArgs) Handles AttivaLicenza.Click
        On Error Resume Next
        'controlli su campi carichi
        If CodicePerAttivazione.Text = "" Then
            MsgBox("Attenzione inserire il codice licenza!", MsgBoxStyle.Critical)
            CodicePerAttivazione.Focus()
            Exit Sub
        End If

        ' Codes of five characters or fewer are rejected before any network work. The empty case
        ' is caught separately just above.
        If CodicePerAttivazione.TextLength <= 5 Then
            MsgBox("Attenzione il codice licenza inserito non è valido!", MsgBoxStyle.Critical)
            CodicePerAttivazione.Focus()
            Exit Sub
        End If

        ' From here on the controls are locked, so the user cannot start a second attempt or leave
        ' while the timer runs. Esci is relabelled Annulla.
        EseguitaProceduraDiAttivazione = True
        Me.UseWaitCursor = True
        Me.ProgressBar.Maximum = 10
        Me.ProgressBar.Minimum = 0
        Me.ProgressBar.Value = 0
        Me.Esci.Enabled = False
        CodicePerAttivazione.Enabled = False
        AttivaLicenza.Enabled = False
        Me.ProgressBar.Visible = True
        AttivaLicenza.Text = "Verifica codice licenza in corso ... (tentativo 1)"
        LabelArchivioGiaAttivo.Visible = False
        LabelIntestazioneLicenzaArchivio.Visible = False
        PictureOk.Visible = False
        Acquista.Enabled = False
        Esci.Text = "Annulla"

        ' Without a connection the controls are restored, Label1 turns maroon as a visible hint,
        ' and no timer is started.
        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione connessione ad internet non presente, impossibile effettuare l'operazione!", MsgBoxStyle.Critical)
            Esci.Enabled = True
            Me.UseWaitCursor = False
            ProgressBar.Value = 0
            AttivaLicenza.Text = DicituraLicenza & " licenza ..."
            PictureOk.Visible = False
            Acquista.Enabled = True
            AttivaLicenza.Enabled = True
            Label1.ForeColor = Color.Maroon
            Exit Sub
        Else
            Label1.ForeColor = Color.Gray
        End If

        DatiLicenza.Text = ""
        Label4.Visible = False
        LabelIntestazionePlusCode.Visible = True
        PictureOk.Visible = False
        GroupBoxDatiLicenza.Enabled = False

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now(), "Inserimento/Modifica codice licenza", False)

        ' The code is appended to the page address without encoding. WebBrowser1 starts loading
        ' now, and VerificaLicenza1 reloads the same address after the first ten-tick wait.
        Pagina = PaginaHtmlAttivazione + Trim(CodicePerAttivazione.Text)
        WebBrowser1.Navigate(Pagina)

        ' The text of this second page is later passed to ScriviDataOdiernaSuDB by both verifiers.
        WebBrowser2.Navigate("https://www.servizi-licenze.example/services/data/")

        ' Starts the first ten-tick wait. The verifiers run only from Attivazione_Tick, never
        ' directly from this click.
        TentativoTMP = "Tentativo1"
        Attivazione.Enabled = True
        Attivazione.Start()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows the stored partita IVA and the expiry read back from the database by
    ''' TrovaDataScadenzaLicenzaSuDB, so the display reflects what was saved rather than the values
    ''' just computed.
    ''' </summary>
    Sub CaricaDatiLicenza()
        Label4.Visible = True
        LabelIntestazionePlusCode.Visible = False
        PictureOk.Visible = True
        DatiLicenza.Text = "P.Iva: " & g_PartitaIvaInseritaInConfigurazioni & vbCrLf & "Scadenza: " & TrovaDataScadenzaLicenzaSuDB()
        GroupBoxDatiLicenza.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires for every completed document, including the reload that VerificaLicenza1 triggers
    ''' after it has reset the flag.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted() Handles WebBrowser1.DocumentCompleted
        PaginaCaricata = True
    End Sub

    Private Sub CodicePerAttivazione_GotFocus(sender As Object, e As EventArgs) Handles CodicePerAttivazione.GotFocus
        LabelCopriCodice.Visible = False
    End Sub

    ''' <summary>
    ''' LabelCopriCodice works as a placeholder over the empty code box. It is shown only while the
    ''' box is unfocused and its trimmed text is empty, which the focus, click and lost-focus
    ''' handlers below also enforce.
    ''' </summary>
    Private Sub CodicePerAttivazione_TextChanged(sender As Object, e As EventArgs) Handles CodicePerAttivazione.TextChanged
        If CodicePerAttivazione.Focused = False Then
            If Trim(CodicePerAttivazione.Text) = "" Then
                LabelCopriCodice.Visible = True
            Else
                LabelCopriCodice.Visible = False
            End If
        End If
    End Sub

    Private Sub LabelCopriCodice_Click(sender As Object, e As EventArgs) Handles LabelCopriCodice.Click
        LabelCopriCodice.Visible = False
        CodicePerAttivazione.Focus()
    End Sub

    Private Sub CodicePerAttivazione_LostFocus(sender As Object, e As EventArgs) Handles CodicePerAttivazione.LostFocus
        If Trim(CodicePerAttivazione.Text) = "" Then
            LabelCopriCodice.Visible = True
        Else
            LabelCopriCodice.Visible = False
        End If
    End Sub

    Private Sub RimuoviCodice_Click(sender As Object, e As EventArgs) Handles RimuoviCodice.Click
        If MsgBox("Rimuovere la licenza presente in questo database?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        ' Removal also counts as a completed procedure, so leaving the dialog afterwards triggers
        ' the restart warning or the first-start hand-over.
        EseguitaProceduraDiAttivazione = True
        ' Called with two empty strings; the rest of this handler only brings the dialog to its
        ' finished state.
        CancellaLicenza("", "")

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now(), "Rimozione codice licenza", False)

        Esci.Enabled = True
        UseWaitCursor = False
        RimuoviCodice.Enabled = False
        PictureOk.Visible = False
        Label4.Visible = False
        LabelIntestazionePlusCode.Visible = True
        CodicePerAttivazione.Enabled = False
        DatiLicenza.Text = ""


        MsgBox("La licenza è stata rimossa!", MsgBoxStyle.Information)
        GroupBox1.Enabled = False
        GroupBox3.Enabled = False
        Esci.Text = "Procedura terminata, cliccare qui per uscire..."
        LabelArchivioGiaAttivo.Visible = True
        LabelIntestazioneLicenzaArchivio.Visible = True
        ProgressBar.Value = 0
        AttivaLicenza.Text = DicituraLicenza & " licenza ..."
        Acquista.Enabled = True
    End Sub


    ''' <summary>
    ''' Handles the Acquista link despite its name: it starts the purchase flow and closes this
    ''' dialog.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Acquista.LinkClicked
        AcquistaLicenzaNEW()
        Me.Close()
    End Sub


    '  -  FUNZIONI RELATIVE ALL'ATTIVAZIONE LICENZA  -
    Private Sub Attivazione_Tick(sender As Object, e As EventArgs) Handles Attivazione.Tick
        ' Each tick advances the bar by one and returns until it reaches Maximum (10), so each
        ' attempt waits ten ticks. The loop body runs a second time only after a failed first
        ' attempt has restarted the timer. That pass labels the button "tentativo 2", moves the
        ' bar to 1 and returns, so the second wait needs nine more ticks.
        Do
            If TentativoTMP = "" Or TentativoTMP = "Tentativo1" Then
                AttivaLicenza.Text = "Verifica codice licenza in corso ... (tentativo 1)"
            Else
                AttivaLicenza.Text = "Verifica codice licenza in corso ... (tentativo 2)"
            End If

            ProgressBar.Value += 1
            If ProgressBar.Value < ProgressBar.Maximum Then Exit Sub


            'EVENTO TENTATIVI
            Attivazione.Stop()
            ' The timer is stopped and the bar reset before verifying, so no tick can re-enter
            ' while the verifier pumps messages.
            Attivazione.Enabled = False
            ProgressBar.Value = 0
            Attivazione.Dispose()
            ' Only the web attempt can lead to a retry. When the second wait completes,
            ' TentativoTMP is "Tentativo2", the Else branch leaves the loop, and VerificaLicenza2
            ' runs below.
            If TentativoTMP = "Tentativo1" Then
                VerificaLicenza1()

                If AttivazioneAvvenutaCorrettamente = False Then
                    ' Marks the fallback attempt before restarting the timer; the loop then
                    ' continues into the increment described above.
                    TentativoTMP = "Tentativo2"
                    Attivazione.Enabled = True
                    Attivazione.Start()
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        If TentativoTMP = "Tentativo1" Then
            Esci.Enabled = True
            UseWaitCursor = False
            ProgressBar.Value = 0
            AttivaLicenza.Text = DicituraLicenza & " licenza ..."
            CodicePerAttivazione.Enabled = True
            Acquista.Enabled = True
            AttivaLicenza.Enabled = True
            ScriviPivaInConfigurazioni(False, "")
            CodicePerAttivazione.Text = ""
            CodicePerAttivazione.Focus()
        End If

        ' The database attempt runs once. When it fails, the controls are unlocked and the stored
        ' partita IVA is cleared, so the user can try again with a new code.
        If TentativoTMP = "Tentativo2" Then
            VerificaLicenza2()

            If AttivazioneAvvenutaCorrettamente = False Then
                Esci.Enabled = True
                UseWaitCursor = False
                ProgressBar.Value = 0
                AttivaLicenza.Text = DicituraLicenza & " licenza ..."
                CodicePerAttivazione.Enabled = True
                Acquista.Enabled = True
                AttivaLicenza.Enabled = True
                ScriviPivaInConfigurazioni(False, "")
                CodicePerAttivazione.Text = ""
                CodicePerAttivazione.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Verifies the code against the activation page response. It returns early, with
    ''' AttivazioneAvvenutaCorrettamente still False and no message, on an empty response, a partita
    ''' IVA mismatch on a cloud archive, or a missing first date. Any of these makes the timer
    ''' schedule the database attempt.
    ''' </summary>
    Sub VerificaLicenza1()
        Dim Risposta As String
        Dim ContatoreCaratteri, ContatoreDatiEstratti, ContatoreDateAcquisti As Integer
        Dim StringaTMP, DataScadenza, UltimaDataMinoreNsys, DataAcquistoTMP As String

        On Error Resume Next
        ' Reset first so that every early Exit Sub counts as a failed attempt.
        AttivazioneAvvenutaCorrettamente = False
        PulisciVettoreDateAcquisti()
        PaginaCaricata = False
        ' Reloads the page and clears PaginaCaricata beforehand, so the wait below depends only on
        ' this load.
        WebBrowser1.Url = New Uri(Pagina)

        ' Pumps messages until DocumentCompleted sets the flag, or until the progress bar sits at
        ' its maximum.
        While PaginaCaricata = False
            Application.DoEvents()
            If ProgressBar.Value = ProgressBar.Maximum Then PaginaCaricata = True
        End While

        ' The response is semicolon separated: company name, partita IVA, then one field per
        ' purchase date.
        Risposta = PulisciStringaAttivazione(Trim(WebBrowser1.DocumentText.ToString))
        If Risposta = "" Then
            Exit Sub
        End If

        ContatoreDatiEstratti = 1
        StringaTMP = ""
        ContatoreDateAcquisti = 0

        ' A field ends at each ";" and also at the final character, which always closes the field
        ' and is never copied. For "A;B;D1;D2;", fields 1 and 2 become RagioneSocialeTMP "A" and
        ' PIvaTMP "B", and D1 and D2 go to slots 1 and 2.
        For ContatoreCaratteri = 1 To Risposta.Length()

            If Mid(Risposta, ContatoreCaratteri, 1) <> ";" And ContatoreCaratteri < Risposta.Length Then
                StringaTMP = StringaTMP & Mid(Risposta, ContatoreCaratteri, 1)
            Else
                ContatoreDateAcquisti = ContatoreDateAcquisti + 1
                'OD ESTRAE IL CONTENUTO TRA I ";" A SECONDO DELL'ORDINE
                Select Case ContatoreDatiEstratti
                    Case Is = 1 'RagioneSociale
                        RagioneSocialeTMP = StringaTMP
                    Case Is = 2 'P.Iva
                        PIvaTMP = StringaTMP
                    Case Else 'Date di acquisto, max 50
                        ' Date field n is stored in slot n-2 (the third field goes to slot 1).
                        ' Slots past the 50-row bound are skipped, but they are still counted.
                        If ContatoreDateAcquisti - 2 >= 1 And ContatoreDateAcquisti - 2 <= UBound(VDateAcquisti, 1) Then
                            VDateAcquisti(ContatoreDateAcquisti - 2, 1) = StringaTMP
                        End If
                End Select
                StringaTMP = ""
                ContatoreDatiEstratti = ContatoreDatiEstratti + 1
            End If

        Next ContatoreCaratteri

        ' After subtracting the two leading fields, the counter holds the number of date fields,
        ' which is 2 in the example above.
        ContatoreDateAcquisti = ContatoreDateAcquisti - 2
        WebBrowser1.Url = Nothing


        'CONTROLLO CORRISPONDENZA PIVA SOLO PER CLOUD
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            ' On a cloud-only archive, the returned partita IVA must be valid and must equal the
            ' cloud one, or the attempt fails.
            If ControllaPIVA(PIvaTMP) = True Then
                If PIvaTMP <> g_PartitaIvaCloud Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If


        'CONTROLLO VALIDITA' CODICE LICENZA, TROVATA ALMENO UNA DATA DI ACQUISTO
        If IsDateCris(VDateAcquisti(1, 1)) = False Or ContatoreDateAcquisti = 0 Then Exit Sub


        '  -  TROVO L'ULTIMA DATA DI SCADENZA MINORE DI N.SYS  -
        DataScadenza = ""
        ' Reached only when slot 1 holds a date and at least one date field was parsed.
        ' DataScadenza is used during the walk only as a marker that an earlier date has been
        ' seen.
        DataAcquistoTMP = ""
        UltimaDataMinoreNsys = ""

        ' Walks the slots from 50 down to 1. Each later purchase extends UltimaDataMinoreNsys by a
        ' year, unless the year had already run out before that purchase; in that case counting
        ' restarts from the purchase. Example with purchases at months 0, 10 and 30: the value
        ' goes 0, then 12 (0+12 is not before 10), then 30 (12+12 is before 30).
        For ContatoreDateAcquisti = 1 To 50

            If VDateAcquisti(51 - ContatoreDateAcquisti, 1) <> "" Then

                ' Only the first non-empty slot reached seeds the running date. DateValue parses
                ' with the current culture, and the result is stored back as text.
                If IsDateCris(UltimaDataMinoreNsys) = False Then UltimaDataMinoreNsys = DateValue(VDateAcquisti(51 - ContatoreDateAcquisti, 1))
                DataAcquistoTMP = DateValue(VDateAcquisti(51 - ContatoreDateAcquisti, 1))

                If IsDateCris(DataScadenza) = True Then
                    If DateAdd(DateInterval.Year, 1, DateValue(UltimaDataMinoreNsys)) < DateValue(DataAcquistoTMP) Then
                        UltimaDataMinoreNsys = DateValue(DataAcquistoTMP)
                    Else
                        UltimaDataMinoreNsys = DateAdd(DateInterval.Year, 1, DateValue(UltimaDataMinoreNsys))
                    End If
                End If
                DataScadenza = DateValue(VDateAcquisti(51 - ContatoreDateAcquisti, 1))
            End If

        Next ContatoreDateAcquisti

        ' The final expiry is one year after the running date, so the example gives month 42.
        If IsDateCris(UltimaDataMinoreNsys) = False Then UltimaDataMinoreNsys = DataAcquistoTMP

        '  -  CALCOLO DATA SCADENZA FINALE  -
        DataScadenza = DateAdd(DateInterval.Year, 1, DateValue(UltimaDataMinoreNsys))


        'CONTROLLO PARTITA IVA CORRENTE
        If g_PartitaIvaInseritaInConfigurazioni <> "" And g_PartitaIvaInseritaInConfigurazioni <> "P.Iva..." Then
            ' The user is only told that the configured partita IVA changed when it was a valid,
            ' non-placeholder value different from the one returned. The write below happens in
            ' every case.
            If ControllaPIVA(g_PartitaIvaInseritaInConfigurazioni) = True Then
                If g_PartitaIvaInseritaInConfigurazioni <> PIvaTMP Then
                    MsgBox("ATTENZIONE! La partita iva aziendale inserita nelle configurazioni è stata aggiornata!" & vbCrLf & "Nuova partita iva: " & PIvaTMP, MsgBoxStyle.Exclamation)
                End If
            End If
        End If

        'N.SYS VALIDO SCRIVO / AGGIORNO LE CONFIGURAZIONI [modifica per anomalia apparentemente sistemata]
        ScriviPivaInConfigurazioni(True, PIvaTMP)

        ' Persists the trimmed code with the computed expiry. CaricaDatiLicenza then reads the
        ' expiry back for display.
        ScriviLicenza(Trim(CodicePerAttivazione.Text), DataScadenza)
        ScriviDataOdiernaSuDB(False, Trim(WebBrowser2.DocumentText.ToString))

        CaricaDatiLicenza()
        ' Set only after all writes, so the timer sees success only when everything up to here has
        ' run.
        AttivazioneAvvenutaCorrettamente = True
        Esci.Enabled = True
        UseWaitCursor = False
        MsgBox("Inserimento licenza avvenuto con successo!", MsgBoxStyle.Information)
        PictureOk.Visible = True
        CodicePerAttivazione.Enabled = False
        GroupBox1.Enabled = False
        GroupBox3.Enabled = False
        Esci.Text = "Procedura terminata, cliccare qui per uscire ..."
        LabelArchivioGiaAttivo.Visible = True
        LabelIntestazioneLicenzaArchivio.Visible = True
        ProgressBar.Value = 0
        AttivaLicenza.Text = DicituraLicenza & " licenza ..."
        Acquista.Enabled = True
        AttivaLicenza.Enabled = True
        SalvaDataIDU(DateValue("01/01/2013"))
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Database fallback with the same checks and expiry walk as VerificaLicenza1. Unlike that
    ''' method, each failure here shows a message and unlocks the controls itself.
    ''' </summary>
    Sub VerificaLicenza2()
        Dim Connesione As New OleDb.OleDbConnection
        Dim Comando As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim DataScadenza, DataAcquistoTMP As String
        Dim UltimaDataMinoreNsys As String
        Dim Count As Integer
        Dim CodiceLicenzaFAttiva As Boolean = False
        Dim Count1 As Integer

        On Error Resume Next
        PulisciVettoreDateAcquisti()

        ' Number of licence rows read. It counts all rows, even those beyond the 50 slots.
        Count = 0 'richieste da controllo date acquisto effettuato

        'RICERCA LICENZA
        Connesione.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBUtenti;User Id=<DB_USER>;Password=<DB_PASSWORD>;"
        Connesione.Open()
        ' Rows come newest invoice first, so slot 1 holds the latest DataFattura and the reverse
        ' walk below goes from oldest to newest.
        g_Comando = "Select * FROM Licenze WHERE Licenza = ? ORDER BY DataFattura DESC"
        Comando.CommandText = g_Comando
        ' OleDb binds parameters by position to "?", so the name given here is not used for
        ' matching.
        Comando.Parameters.AddWithValue("@Licenza", Trim(CodicePerAttivazione.Text))
        Comando.Connection = Connesione
        Reader = Comando.ExecuteReader
        If Reader.HasRows = True Then
            Do While Reader.Read
                Count = Count + 1
                ' Each row overwrites the company name and partita IVA, so the values from the
                ' last row read, the oldest invoice, remain.
                RagioneSocialeTMP = Reader.Item("RagioneSociale")
                PIvaTMP = Reader.Item("PartitaIva")
                If Count <= UBound(VDateAcquisti, 1) Then
                    VDateAcquisti(Count, 1) = Reader.Item("DataFattura")
                End If
            Loop
        Else
            'ERRORE, CODICE LICENZA PIU' ATTIVO
            CodiceLicenzaFAttiva = True
        End If
        Reader.Close()
        Connesione.Close()

        ' No rows for the code counts as not valid or not reachable, and the user is told to retry
        ' later.
        If CodiceLicenzaFAttiva = True Then
            MsgBox("Attenzione ci potrebbero essere dei problemi nella connessione ad internet o il codice licenza inserito potrebbe non essere valido. Ritentare in un secondo momento!", MsgBoxStyle.Critical)
            Esci.Enabled = True
            UseWaitCursor = False
            ProgressBar.Value = 0
            AttivaLicenza.Text = DicituraLicenza & " licenza ..."
            CodicePerAttivazione.Enabled = True
            Acquista.Enabled = True
            AttivaLicenza.Enabled = True
            ScriviPivaInConfigurazioni(False, "")
            CodicePerAttivazione.Text = ""
            CodicePerAttivazione.Focus()
            Exit Sub
        End If


        'CONTROLLO CORRISPONDENZA PIVA SOLO PER CLOUD
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            ' Same cloud rule as in VerificaLicenza1, but an invalid or mismatching partita IVA is
            ' now reported to the user.
            If ControllaPIVA(PIvaTMP) = True Then
                If PIvaTMP <> g_PartitaIvaCloud Then
                    MsgBox("Attenzione, la partita iva corrispondente al codice licenza inserito è diversa da quella associata al Cloud Code!", MsgBoxStyle.Critical)
                    Esci.Enabled = True
                    UseWaitCursor = False
                    ProgressBar.Value = 0
                    AttivaLicenza.Text = DicituraLicenza & " licenza ..."
                    CodicePerAttivazione.Enabled = True
                    Acquista.Enabled = True
                    AttivaLicenza.Enabled = True
                    ScriviPivaInConfigurazioni(False, "")
                    CodicePerAttivazione.Text = ""
                    CodicePerAttivazione.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Attenzione, codice licenza non valido!", MsgBoxStyle.Critical)
                Esci.Enabled = True
                UseWaitCursor = False
                ProgressBar.Value = 0
                AttivaLicenza.Text = DicituraLicenza & " licenza ..."
                CodicePerAttivazione.Enabled = True
                Acquista.Enabled = True
                AttivaLicenza.Enabled = True
                ScriviPivaInConfigurazioni(False, "")
                CodicePerAttivazione.Text = ""
                CodicePerAttivazione.Focus()
                Exit Sub
            End If
        End If


        'CONTROLLO VALIDITA' CODICE LICENZA, TROVATA ALMENO UNA DATA DI ACQUISTO
        If IsDateCris(VDateAcquisti(1, 1)) = False Or Count = 0 Then
            ' Requires a parsable date in slot 1 and at least one row.
            MsgBox("Attenzione, il codice licenza inserito non è valido!", MsgBoxStyle.Critical)
            Esci.Enabled = True
            UseWaitCursor = False
            ProgressBar.Value = 0
            AttivaLicenza.Text = DicituraLicenza & " licenza ..."
            CodicePerAttivazione.Enabled = True
            Acquista.Enabled = True
            AttivaLicenza.Enabled = True
            ScriviPivaInConfigurazioni(False, "")
            CodicePerAttivazione.Text = ""
            CodicePerAttivazione.Focus()
            Exit Sub
        End If


        '  -  TROVO L'ULTIMA DATA DI SCADENZA MINORE DI N.SYS  -
        DataScadenza = ""
        DataAcquistoTMP = ""
        UltimaDataMinoreNsys = ""

        ' Same walk as in VerificaLicenza1. Keep the two identical so both attempts compute the
        ' same expiry for the same purchases.
        For Count1 = 1 To 50
            If VDateAcquisti(51 - Count1, 1) <> "" Then
                If IsDateCris(UltimaDataMinoreNsys) = False Then UltimaDataMinoreNsys = DateValue(VDateAcquisti(51 - Count1, 1))
                DataAcquistoTMP = DateValue(VDateAcquisti(51 - Count1, 1))
                If IsDateCris(DataScadenza) = True Then
                    If DateAdd(DateInterval.Year, 1, DateValue(UltimaDataMinoreNsys)) < DateValue(DataAcquistoTMP) Then
                        UltimaDataMinoreNsys = DateValue(DataAcquistoTMP)
                    Else
                        UltimaDataMinoreNsys = DateAdd(DateInterval.Year, 1, DateValue(UltimaDataMinoreNsys))
                    End If
                End If
                DataScadenza = DateValue(VDateAcquisti(51 - Count1, 1))
            End If
        Next Count1

        If IsDateCris(UltimaDataMinoreNsys) = False Then UltimaDataMinoreNsys = DataAcquistoTMP

        '  -  CALCOLO DATA SCADENZA FINALE  -
        DataScadenza = DateAdd(DateInterval.Year, 1, DateValue(UltimaDataMinoreNsys))


        'CONTROLLO PARTITA IVA CORRENTE
        If g_PartitaIvaInseritaInConfigurazioni <> "" And g_PartitaIvaInseritaInConfigurazioni <> "P.Iva..." Then
            If ControllaPIVA(g_PartitaIvaInseritaInConfigurazioni) = True Then
                If g_PartitaIvaInseritaInConfigurazioni <> PIvaTMP Then
                    MsgBox("ATTENZIONE! La partita iva aziendale inserita nelle configurazioni è stata aggiornata!" & vbCrLf & "Nuova partita iva: " & PIvaTMP, MsgBoxStyle.Exclamation)
                End If
            End If
        End If

        'N.SYS VALIDO SCRIVO / AGGIORNO LE CONFIGURAZIONI [modifica per anomalia apparentemente sistemata]
        ScriviPivaInConfigurazioni(True, PIvaTMP)

        ' Same success path as VerificaLicenza1: save the partita IVA, the licence and the date
        ' page text, then refresh the display from the database.
        ScriviLicenza(Trim(CodicePerAttivazione.Text), DataScadenza)
        ScriviDataOdiernaSuDB(False, Trim(WebBrowser2.DocumentText.ToString))

        CaricaDatiLicenza()
        AttivazioneAvvenutaCorrettamente = True
        Esci.Enabled = True
        UseWaitCursor = False
        MsgBox("Inserimento licenza avvenuto con successo!", MsgBoxStyle.Information)
        PictureOk.Visible = True
        CodicePerAttivazione.Enabled = False
        GroupBox1.Enabled = False
        GroupBox3.Enabled = False
        Esci.Text = "Procedura terminata, cliccare qui per uscire ..."
        LabelArchivioGiaAttivo.Visible = True
        LabelIntestazioneLicenzaArchivio.Visible = True
        ProgressBar.Value = 0
        AttivaLicenza.Text = DicituraLicenza & " licenza ..."
        Acquista.Enabled = True
        AttivaLicenza.Enabled = True
        SalvaDataIDU(DateValue("01/01/2013"))
        On Error GoTo 0
    End Sub


End Class
