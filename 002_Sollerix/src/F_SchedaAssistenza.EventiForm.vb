' Implements the event handlers of the assistance-sheet form, covering activation, first display,
' load, closing, sheet numbering, and keeping the code and type combos in step. Load restores
' saved user preferences, fills lists and proposes a new number, then opens an existing sheet when
' a global index asks for one. Activated reloads only the lists whose refresh flags were raised
' elsewhere and picks up a customer chosen in another form. FormClosing writes the preferences
' back. The two combos share guard flags and the Modificato flag, so that a pending edit can
' cancel a change of sheet type.
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Math
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrintPageEventArgs
Imports System.Drawing.Printing.PrinterSettings
Imports System.Windows.Forms.Printing
Imports System.Convert
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Drawing.Drawing2D
Imports zxing
Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each list is reloaded only when its flag is set, and the flag is cleared right after, so
    ''' returning to the form does not query the database again for lists that have not changed.
    ''' </summary>
    Private Sub F_SchedaAssistenza_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If AggiornaComboStati = True Then
            CaricaComboStati()
            AggiornaComboStati = False
        End If
        If AggiornaStatiAvanzamento = True Then
            CaricaStatiAvanzamento()
            AggiornaStatiAvanzamento = False
        End If
        If AggiornaComboIncaricati = True Then
            CaricaComboIncaricati()
            AggiornaComboIncaricati = False
        End If
        If AggiornaComboDescrizioneArticolo = True Then
            CaricaComboDescrizioneArticolo()
            AggiornaComboDescrizioneArticolo = False
        End If
        If AggiornaComboMarcaArticolo = True Then
            CaricaComboMarcaArticolo()
            AggiornaComboMarcaArticolo = False
        End If
        If AggiornaComboModelloArticolo = True Then
            CaricaComboModelloArticolo()
            AggiornaComboModelloArticolo = False
        End If
        ' A customer picked in the customer form comes back through the global index. A zero index
        ' means nothing was chosen, so the current customer is kept.
        If DichiarazioniGenerali.g_AnagraficaRichiamataDaSchedaAssistenza = True Then
            If DichiarazioniGenerali.g_IndiceAnagrafica <> 0 Then
                IndiceAnagrafica.Text = DichiarazioniGenerali.g_IndiceAnagrafica
                CaricaDatiAnagrafica("Indice")
                ' The global index and the call flag below are reset, so a later activation does
                ' not load the same customer again.
                DichiarazioniGenerali.g_IndiceAnagrafica = 0
            Else
            End If
        End If
        DichiarazioniGenerali.g_AnagraficaRichiamataDaSchedaAssistenza = False
        ' Focus goes to the company name once a customer code exists, otherwise to the code field
        ' so one can be typed.
        If CodiceAnagrafica.Text <> "" Then
            RagioneSociale.Focus()
        Else
            CodiceAnagrafica.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Imposto le dimensioni del form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub F_SchedaAssistenza_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Without the ini file, or when Full holds neither "No" nor "Si", the form keeps its
        ' designer size. With "No" the stored size is used and the form is centred with integer
        ' division. For example, a 1080-pixel working height and a 600-pixel form give Top = 540 -
        ' 300 = 240.
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on, either because the sheet was saved or because the
    ''' user chose to discard it. Cancel leaves the function at its default of False, which is the
    ''' same result as a failed save.
    ''' </summary>
    Public Function VerificaModificato() As Boolean

        Select Case MsgBox("Salvare le modifiche apportate alla scheda?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                ' The confirmation message is suppressed only for this save.
                ' RegistrazioneCompletata, set by the save handler, decides the result.
                NoMSGConfermaOperazione = True
                SalvaSchedaAssistenza_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
                If RegistrazioneCompletata = True Then
                    VerificaModificato = True
                Else
                    VerificaModificato = False
                End If
            Case MsgBoxResult.No
                VerificaModificato = True
            Case MsgBoxResult.Cancel
        End Select

    End Function

    ''' <summary>
    ''' Pulisco i campi aggiuntivi ed il db temporaneo alla chiusura del form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub F_SchedaAssistenza_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Errors are ignored so that a failing preview close or preference write can never stop
        ' the form from closing.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        ScriviVarString("F_SchedaAssistenza_Campo1", Campo1.Text)
        ScriviVarString("F_SchedaAssistenza_Campo2", Campo2.Text)
        ScriviVarString("F_SchedaAssistenza_Campo3", Campo3.Text)
        ScriviVarString("F_SchedaAssistenza_Campo4", Campo4.Text)
        ' The last sheet code is stored per user and per machine, so different users on different
        ' PCs keep separate defaults.
        ScriviVarString("F_SchedaAssistenza_CodiceSchedaAssistenza_" & g_Utente & "_" & My.Computer.Name, CodiceSchedaAssistenza.Text)

        ' Boolean.GetHashCode gives 1 for True and 0 for False, which is the integer form that
        ' Load turns back into a check state through Converti10.
        ScriviVarInteger("F_SchedaAssistenza_NonMovimentareMagazzino", NonMovimentareMagazzino.Checked.GetHashCode)
        ScriviVarInteger("F_SchedaAssistenza_NonRiportareInterventoRiparazioneEffettuata", NonRiportareInterventoRiparazioneEffettuata.Checked.GetHashCode)
        ScriviVarInteger("F_SchedaAssistenza_NonRiportareRiferimentoInterventoRiparazione", NonRiportareRiferimentoInterventoRiparazione.Checked.GetHashCode)
        SalvaDimensioniDelForm(Me.Name, Width, Height, WindowState)
        ' The assistance list is asked to refresh on its next activation only if it is open and a
        ' sheet was created, deleted or changed here.
        If F_ElencoInterventiRiparazioni.Visible = True And (SchedaCreata Or SchedaCancellata Or SchedaModificata) Then
            g_AggiornaF_ElencoAssistenzeInActivated = True
        End If
        On Error GoTo 0

    End Sub

    Private Sub F_SchedaAssistenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        ' Imposto parametri generali
        Me.Text = "Sollerix    -    Scheda Assistenza"
        ' The company name in the title comes from the Access file name or from the local SQL
        ' Server database name. Other database types leave the plain title.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case Else
        End Select

        RigheAssistenza.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        RigheAssistenza.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        RigheAssistenza.DefaultCellStyle.ForeColor = Color.Black
        GrigliaArticoli.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaArticoli.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaArticoli.DefaultCellStyle.ForeColor = Color.Black

        GrigliaRigheApp.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaRigheApp.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaRigheApp.DefaultCellStyle.ForeColor = Color.Black
        ' The grid timer waits longer with the cloud archive, presumably to group keystrokes
        ' before a slower remote query.
        If g_ArchivioinCloud = True Then
            TimerGrigliaArticoli.Interval = 200
        Else
            TimerGrigliaArticoli.Interval = 50
        End If


        ' The guard flag keeps the combo's SelectedIndexChanged handler from running while the
        ' default "Imponibile €" is set.
        NonFareSelectIndexChangedComboPrezziIvaInclusa = True
        ComboPrezziIvaInclusa.Text = "Imponibile €"
        NonFareSelectIndexChangedComboPrezziIvaInclusa = False

        NascondiPrezzoDiAcquisto.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_NascondiPrezzoDiAcquisto"))
        ImpostaComeFatturato.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_ImpostaComeFatturato"))
        NonMovimentareMagazzino.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_NonMovimentareMagazzino"))
        NonRiportareInterventoRiparazioneEffettuata.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_NonRiportareInterventoRiparazioneEffettuata"))
        NonRiportareRiferimentoInterventoRiparazione.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_NonRiportareRiferimentoInterventoRiparazione"))

        ' Imposto le descrizioni dei 4 campi dell'articolo
        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo


        ' The four field lists are filled before their saved text is restored below.
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()


        Campo1.Text = LeggiVarString("F_SchedaAssistenza_Campo1")
        Campo2.Text = LeggiVarString("F_SchedaAssistenza_Campo2")
        Campo3.Text = LeggiVarString("F_SchedaAssistenza_Campo3")
        Campo4.Text = LeggiVarString("F_SchedaAssistenza_Campo4")


        AggiornaAnagraficaNo.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_AggiornaAnagraficaNo"))
        AggiornaAnagraficaSi.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_AggiornaAnagraficaSi"))
        ' When neither saved radio state is True, "No" is checked, so one of the two options is
        ' always selected.
        If AggiornaAnagraficaNo.Checked = False And AggiornaAnagraficaSi.Checked = False Then
            AggiornaAnagraficaNo.Checked = True
        End If
        AggiornaAnagraficaNo.TabStop = False
        AggiornaAnagraficaSi.TabStop = False
        AziendaPrivata.TabStop = False
        UtentePrivato.TabStop = False
        PubblicaAmministrazione.TabStop = False

        If g_ProponiCodiceAnagraficaAutomaticamente = True Then
            CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
        End If
        CaricaComboRagioneSociale()
        CaricaDocumentiTrasforma()
        ' The date must be set before ProponiNumeroSchedaAssistenza, because its query filters on
        ' the year of this text.
        DataSchedaAssistenza.Text = Now.Date
        ProponiNumeroSchedaAssistenza()
        DataDocumentoTrasforma.Text = Now.Date
        ProponiNumeroDocumentoTrasforma()
        ' A saved start time means the calendar form stored its settings. The guard flag stops the
        ' interval handlers from reacting while all three values are restored.
        If LeggiVarString("F_CalendarioInterventi_OraInizio") <> "" Then
            NonAggiornareParametriIntervalli = True
            OraInizio.Text = LeggiVarString("F_CalendarioInterventi_OraInizio")
            OraFine.Text = LeggiVarString("F_CalendarioInterventi_OraFine")
            Intervallo.Text = LeggiVarString("F_CalendarioInterventi_Intervallo")
            NonAggiornareParametriIntervalli = False
        Else
            OraInizio.Text = "09:00"
            OraFine.Text = "19:00"
        End If
        ' The default interval applies both with no saved settings and with an empty saved one.
        If Intervallo.Text = "" Then
            Intervallo.Text = "30 min."
        End If

        PreparaTipoScheda()
        CaricaMagazzini()

        ' The warehouse choice is enabled only when more than one warehouse exists. The label
        ' colour shows which state applies.
        If g_EsistenzaPiuMagazzini = True Then
            Magazzino.Enabled = True
            LabelMagazzino.BackColor = Color.FromArgb(162, 162, 128)
        Else
            Magazzino.Enabled = False
            LabelMagazzino.BackColor = Color.Silver
        End If
        ' On an activated install, the web-service update either gets a visible button, with the
        ' VAT fields narrowed to fit it, or runs on a timer instead.
        If g_Attivato = True Then
            If g_AggiornamentoDatiAnagraficaTramiteWebService = True Then
                AggiornaAnagraficaWebService.Visible = True
                LabelPartitaIva.Width = 110
                PartitaIva.Width = 113
            Else
                TimerAggiornamentoAnagraficaTramiteWebService.Enabled = True
                TimerAggiornamentoAnagraficaTramiteWebService.Start()
            End If
        End If
        ' An unknown or empty saved customer type falls back to a private company.
        Select Case LeggiVarString("F_SchedaAssistenza_TipoAnagrafica")
            Case "Azienda"
                AziendaPrivata.Checked = True
            Case "UtentePrivato"
                UtentePrivato.Checked = True
            Case "PubblicaAmministrazione"
                PubblicaAmministrazione.Checked = True
            Case Else
                AziendaPrivata.Checked = True
        End Select


        ' The price list is remembered per sheet code. A missing entry is first written as
        ' "Vendita 1" and then read back, so later opens find a stored value.
        If LeggiVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text) = "" Then ScriviVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text, "Vendita 1")
        Listino.Text = LeggiVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text)

        PulisciGrigliaRighe()
        RigheAssistenza.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DimensionaGrigliaRighe()
        AggiornaSituazioneGrigliaAppuntamenti()


        'Inizio parametri modificabili
        If g_IndiceSchedaAssistenza > 0 Then
            ' Sono giunto qui da "Scheda assistenza"
            If F_ElencoInterventiRiparazioni.Visible = True Then
                TipoSchedaAssistenza.Text = F_ElencoInterventiRiparazioni.TipoSchedaAssistenza.Text
            End If
            Indice.Text = g_IndiceSchedaAssistenza
            CaricaSchedaAssistenza()
            g_IndiceSchedaAssistenza = 0
        End If
        ' Modificato is reset last, because filling the fields above may have set it.
        CliccatoF4 = False
        KeyPreview = False 'PULSANTI F5-F7
        Modificato = False
    End Sub


    ''' <summary>
    ''' Proposes the next sheet number within the same year and sheet code. The query sorts numbers
    ''' in descending order and reads only the first row, so the highest number plus one is used.
    ''' For example, an existing 41 gives 42, and no rows give 1.
    ''' </summary>
    Public Sub ProponiNumeroSchedaAssistenza()
        Dim ComandoDB As New OleDb.OleDbCommand       'Creo un ogetto di tipo "Command". Questo è quello con cui eseguirò le query
        Dim Lettore As OleDb.OleDbDataReader

        g_Comando = " Select NumeroSchedaAssistenza FROM TabellaSchedaAssistenza WHERE year(datevalue(DataSchedaAssistenza)) = " & Year(DateValue(DataSchedaAssistenza.Text)) & "  and CodiceSchedaAssistenza = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "' order by NumeroSchedaAssistenza desc"

        ' In cloud mode the Access-style query, with year and datevalue, is translated for SQL
        ' before it runs.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        Lettore = ComandoDB.ExecuteReader
        If Lettore.HasRows Then
            Lettore.Read()
            NumeroSchedaAssistenza.Text = Lettore.Item("NumeroSchedaAssistenza") + 1
        Else
            NumeroSchedaAssistenza.Text = "1"
        End If
        Lettore.Close()
    End Sub


    Private Sub Indice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        On Error Resume Next
        ' Val turns an empty or non-numeric index into 0, which puts the form in new-sheet mode.
        ' In this mode saving means creating, and printing, deleting, converting, attachments and
        ' the online link are off.
        If Val(Indice.Text) = 0 Then
            SalvaSchedaAssistenza.Enabled = True
            SalvaSchedaAssistenza.Text = "Crea"
            CancellaSchedaAssistenza.Enabled = False
            Stampa.Enabled = False
            TrasformaDocumento.Enabled = False
            PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
            LinkVisualizzaSchedaOnLine.Enabled = False
        Else
            SalvaSchedaAssistenza.Text = "Salva"
            CancellaSchedaAssistenza.Enabled = True
            Stampa.Enabled = True
            TrasformaDocumento.Enabled = True
            ' Attachments are kept in a folder named after the numeric index. For example, index
            ' 125 gives PercorsoAllegati\SchedaAssistenza\125.
            PercorsoAllegatiDocumento = PercorsoAllegati & "\SchedaAssistenza\" & Val(Indice.Text)
            Allegati.Enabled = True
            LinkVisualizzaSchedaOnLine.Enabled = True
        End If
        On Error GoTo 0
    End Sub

    Private Sub CodiceSchedaAssistenza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceSchedaAssistenza.SelectedIndexChanged
        ' il ricalcolo del numero scheda assistenza dipende dal tipo di scheda
        ' quindi, ad ogni variazione, verifico se mi serve il numero e eventualmente lo ricalcolo
        If NonFareSelectChangeTipoDocumento = True Then
            Exit Sub
        End If

        ' The user declined to discard the unsaved changes, so the previous code is selected again.
        ' A change made through the type combo already moved that combo, and is left to its handler.
        If Modificato = True And FareSelectionChangeTipoDocumento = False And CodiceSchedaAssistenza.SelectedIndex <> TipoSchedaAssistenza.SelectedIndex Then
            NonFareSelectChangeTipoDocumento = True
            CodiceSchedaAssistenza.SelectedIndex = TipoSchedaAssistenza.SelectedIndex
            NonFareSelectChangeTipoDocumento = False
            Exit Sub
        End If

        ' The code and type combos hold parallel lists, so the same index selects the matching
        ' type.
        TipoSchedaAssistenza.Text = TipoSchedaAssistenza.Items(CodiceSchedaAssistenza.SelectedIndex)
        ' A new sheet type starts a blank sheet with its own number and, if enabled, a fresh
        ' customer code. Modificato is then cleared, since nothing has been typed yet.
        PulisciCampi()
        ProponiNumeroSchedaAssistenza()
        If g_ProponiCodiceAnagraficaAutomaticamente = True Then
            CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
        End If
        ' The confirmation given in the Click handler is used up here, so the next change has to
        ' ask again.
        FareSelectionChangeTipoDocumento = False
        PreparaTipoScheda()
        Modificato = False
    End Sub

    Private Sub TipoSchedaAssistenza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoSchedaAssistenza.SelectedIndexChanged
        ' il ricalcolo del numero scheda assistenza dipende dal tipo di scheda
        ' quindi, ad ogni variazione, verifico se mi serve il numero e eventualmente lo ricalcolo
        If NonFareSelectChangeTipoDocumento = True Then
            Exit Sub
        End If

        ' Mirrors the code combo handler in the other direction. Unlike that handler, it does not
        ' call PreparaTipoScheda.
        CodiceSchedaAssistenza.Text = CodiceSchedaAssistenza.Items(TipoSchedaAssistenza.SelectedIndex)
        PulisciCampi()
        ProponiNumeroSchedaAssistenza()
        If g_ProponiCodiceAnagraficaAutomaticamente = True Then
            CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
        End If
        FareSelectionChangeTipoDocumento = False
        Modificato = False
    End Sub

    Private Sub CodiceSchedaAssistenza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceSchedaAssistenza.Click
        ' Only a modified sheet asks for confirmation. The answer is stored in
        ' FareSelectionChangeTipoDocumento, which the SelectedIndexChanged handler reads to decide
        ' whether to apply the new code or restore the previous one.
        If Modificato = True And FareSelectionChangeTipoDocumento = False Then

            If MsgBox("Attenzione, la scheda è stata modificata, continuando le modifiche apportate andranno perse, continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                FareSelectionChangeTipoDocumento = False
            Else
                FareSelectionChangeTipoDocumento = True
            End If
        End If
    End Sub

End Class
