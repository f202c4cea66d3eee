' Resets, validates and fills the F_SchedaAssistenza window for its two sheet kinds, INT
' (intervention) and RIP (repair), chosen by the text of CodiceSchedaAssistenza. PreparaTipoScheda
' sets the layout and the per-kind settings. PulisciCampi empties every field and then reloads the
' combos; most of them read TabellaDatiCombo over the shared ConnessioneDB and keep the combo's
' current text across the reload. Some combo keys include the sheet code, so
' CodiceSchedaAssistenza must be set before those combos are loaded. Attachments are counted,
' shown on the Allegati button and deleted using the sheet's Indice value, both in storage and in
' TabellaAllegati.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports CarattereDecorativo

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Asks for confirmation only when the sheet has unsaved changes and no earlier answer has
    ''' already set FareSelectionChangeTipoDocumento to True. The flag stores the answer: No leaves
    ''' it False and Yes sets it True. When Modificato is False, nothing changes.
    ''' </summary>
    Private Sub TipoSchedaAssistenza_Click(sender As Object, e As System.EventArgs) Handles TipoSchedaAssistenza.Click

        If Modificato = True And FareSelectionChangeTipoDocumento = False Then

            If MsgBox("Attenzione, la scheda è stata modificata, continuando le modifiche apportate andranno perse, continuare?", vbQuestion + vbYesNo) = vbNo Then
                FareSelectionChangeTipoDocumento = False
            Else

                FareSelectionChangeTipoDocumento = True

            End If

        End If

    End Sub


    Private Sub CodiceSchedaAssistenza_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceSchedaAssistenza.TextChanged, CodiceSchedaAssistenza.SelectedIndexChanged ' Mono raises no TextChanged when the text set picks an item
        ' Only the title label changes here. The layout for each kind is set by PreparaTipoScheda.
        Select Case CodiceSchedaAssistenza.Text
            Case "INT"
                LabelMenuTitolo.Text = "» scheda intervento ..."
            Case "RIP"
                LabelMenuTitolo.Text = "» scheda riparazione ..."
            Case "INP"
        End Select
    End Sub


    Private Sub DataSchedaAssistenza_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataSchedaAssistenza.DoubleClick

        ' Any error in the round trip through the calendar is skipped, so a failed dialog leaves
        ' the date text unchanged.
        On Error Resume Next

        ' Passes the current date to F_Calendario through the shared global g_DataSelezionata, and
        ' reads the picked date back from the same global after the modal dialog closes.
        g_DataSelezionata = DataSchedaAssistenza.Text

        F_Calendario.ShowDialog()

        ' An empty g_DataSelezionata after the dialog keeps the existing date.
        If g_DataSelezionata <> "" Then DataSchedaAssistenza.Text = g_DataSelezionata

        On Error GoTo 0

    End Sub

    Private Sub DataSchedaAssistenza_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataSchedaAssistenza.LostFocus

        ' Normalises what was typed, then falls back to today's date if the result still does not
        ' pass IsDateCris, so the field never keeps an invalid date after losing focus.
        DataSchedaAssistenza.Text = ConvertiInData(DataSchedaAssistenza.Text)

        If IsDateCris(DataSchedaAssistenza.Text) = False Then
            DataSchedaAssistenza.Text = Now.Date
        End If

    End Sub

    ''' <summary>
    ''' Returns the window to a blank sheet of the current kind. Text is cleared before the combo
    ''' loaders run because each loader puts back the text it found, so clearing first makes the
    ''' reloaded combos come up empty.
    ''' </summary>
    Public Sub PulisciCampi()

        Indice.Text = ""
        DataSchedaAssistenza.Text = Now.Date
        DataInterventoRiparazione.Value = Now.Date
        OraIntervento.Text = ""
        DurataIntervento.Text = ""
        StatoIntervento.Text = ""
        Annotazioni.Text = ""
        InterventoRiparazioneRichiesta.Text = ""
        InterventoRiparazioneEffettuata.Text = ""
        Incaricato.Text = ""
        IdWeb.Text = ""

        DescrizioneArticolo.Text = ""
        MarcaArticolo.Text = ""
        ModelloArticolo.Text = ""
        SerialeArticolo.Text = ""
        AccessoriArticolo.Text = ""
        NoteArticolo.Text = ""

        DurataIntervento.Enabled = False

        Fatturato.Checked = False

        DocumentoDiRiferimento.Text = ""

        PulisciCampiAnagrafica()

        ' Calls the destination reset handler directly with placeholder arguments instead of
        ' waiting for a click.
        ResetCampiDestinazione_Click("", AcceptButton)
        CaricaComboRagioneSocialeDestinazione()

        PulisciGrigliaRighe()

        ' The grid is unbound before RowCount and ColumnCount are set, because a DataGridView does
        ' not allow these to be changed while a DataSource is bound.
        GrigliaRigheApp.DataSource = Nothing
        GrigliaRigheApp.RowCount = 1
        GrigliaRigheApp.ColumnCount = 0
        GrigliaRigheApp.Refresh()

        ' Totals are recalculated after the row grid has been emptied, so they reflect a sheet
        ' with no rows.
        CalcolaTotali()

        ' CaricaComboStati and CaricaStatiAvanzamento choose their list by
        ' CodiceSchedaAssistenza.Text, so they reload the lists for the kind currently selected.
        CaricaComboStati()

        CaricaComboIncaricati()

        CaricaStatiAvanzamento()

        CaricaComboDescrizioneArticolo()
        CaricaComboMarcaArticolo()
        CaricaComboModelloArticolo()

        GroupBoxArticoli.Visible = False
        GroupBoxProblemiDiCalcoloSuScheda.Visible = False
        InfoRighe.Text = ""

        AvanzamentoRiparazione.Value = 0
        GroupBoxTrasformaIn.Visible = False

        AziendaPrivata.TabStop = False
        UtentePrivato.TabStop = False
        PubblicaAmministrazione.TabStop = False

        StatoSchedaTMP = ""

        AggiornaLabelAllegati()

        AggiornaSituazioneGrigliaAppuntamenti()

        ' Focus ends on RagioneSociale, the first customer field.
        Me.KeyPreview = False

        RagioneSociale.Focus()

    End Sub

    ''' <summary>
    ''' Clears only the customer block and the discount, price list and VAT values taken from the
    ''' customer record, and hides the labels and buttons that describe a loaded customer.
    ''' PulisciCampi calls it as part of a full reset.
    ''' </summary>
    Public Sub PulisciCampiAnagrafica()

        IndiceAnagrafica.Text = ""

        CodiceAnagrafica.Text = ""

        RagioneSociale.Text = ""
        Cognome.Text = ""
        Nome.Text = ""
        Indirizzo.Text = ""
        Cap.Text = ""
        Comune.Text = ""
        Provincia.Text = ""
        Stato.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
        CodiceUfficio.Text = ""
        PEC.Text = ""
        Altro.Text = ""
        Email.Text = ""

        ScontoTEXTAnagrafica = ""
        Sconto1Anagrafica = 0
        Sconto2Anagrafica = 0
        ListinoAnagrafica = ""
        CodiceIvaAnagrafica = ""
        DicituraIvaAnagrafica = ""
        InfoAnagrafica.Visible = False
        CaricaAnagraficaGiaPresente.Visible = False
        LabelCodiceIvaAssociatoAnagrafica.Visible = False

    End Sub

    ''' <summary>
    ''' Returns True unless a check fails. The checks run in a fixed order and stop at the first
    ''' failure, which shows a message and moves focus to the field at fault.
    ''' </summary>
    Public Function ControllaCampi() As Boolean

        ControllaCampi = True

        If IsDateCris(DataSchedaAssistenza.Text) = False Then
            MsgBox("Attenzione la data della scheda non è corretta!", vbCritical)
            DataSchedaAssistenza.Focus()
            ControllaCampi = False
            Exit Function
        End If

        ' Val reads the leading digits, so "12a" passes as 12, while text such as "abc" or an
        ' empty box gives 0 and fails.
        If Val(NumeroSchedaAssistenza.Text) <= 0 Then
            MsgBox("Attenzione il numero della scheda non è corretto!", vbCritical)
            NumeroSchedaAssistenza.Focus()
            ControllaCampi = False
            Exit Function
        End If

        ' Companies and public administrations must have a company name. Any other customer type,
        ' such as a private user, must have a surname instead.
        If AziendaPrivata.Checked = True Or PubblicaAmministrazione.Checked = True Then
            If Trim(RagioneSociale.Text) = "" Then
                MsgBox("Attenzione, valorizzare la ragione sociale del cliente!", vbCritical)
                RagioneSociale.Focus()
                ControllaCampi = False
                Exit Function
            End If
        Else
            If Trim(Cognome.Text) = "" Then
                MsgBox("Attenzione, valorizzare il cognome del cliente!", vbCritical)
                Cognome.Focus()
                ControllaCampi = False
                Exit Function
            End If
        End If

        ' INT and INP sheets both use the OraIntervento combo: INT for the time of the
        ' intervention, INP for how often interventions repeat. RIP sheets skip this check. The
        ' drop-down is opened to prompt a choice.
        If OraIntervento.Text = "" And CodiceSchedaAssistenza.Text = "INT" Then
            MsgBox("Attenzione, selezionare l'ora dell'intervento!", vbCritical)
            OraIntervento.DroppedDown = True
            OraIntervento.Focus()
            ControllaCampi = False
            Exit Function
        End If

        If OraIntervento.Text = "" And CodiceSchedaAssistenza.Text = "INP" Then
            MsgBox("Attenzione, selezionare la cadenza degli interventi!", vbCritical)
            OraIntervento.DroppedDown = True
            OraIntervento.Focus()
            ControllaCampi = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Reloads the state list for the current sheet kind, for example under the key
    ''' F_SchedaAssistenza_Stati_RIP. A leading blank item lets the state be left empty. The
    ''' previous text is put back after the refill.
    ''' </summary>
    Public Sub CaricaComboStati()

        ' Errors are skipped, so a failed query still leaves the blank item and restores the
        ' previous text.
        On Error Resume Next


        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim StatoAttuale As String

        StatoAttuale = StatoIntervento.Text
        StatoIntervento.Text = ""
        StatoIntervento.Items.Clear()
        StatoIntervento.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = ? ORDER BY NumeroRiga"

        DbCmd = New OleDb.OleDbCommand
        DbCmd.CommandText = g_Comando
        DbCmd.Parameters.AddWithValue("@RiferimentoCombo", "F_SchedaAssistenza_Stati_" & CodiceSchedaAssistenza.Text)
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead IsNot Nothing AndAlso DbRead.HasRows = True Then

            Do While DbRead.Read()
                ' Rows with an empty Descrizione are left out of the list.
                If DbRead!Descrizione <> "" Then
                    StatoIntervento.Items.Add(DbRead!Descrizione)
                End If
            Loop

        End If

        DbRead.Close()

        StatoIntervento.Text = StatoAttuale

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Unlike the other loaders, this list has no blank item and does not keep its previous text.
    ''' Item positions act as progress steps.
    ''' </summary>
    Public Sub CaricaStatiAvanzamento()
        On Error Resume Next

        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader

        DbCmd = New OleDb.OleDbCommand

        ComboStatiAvanzamento.Text = ""
        ComboStatiAvanzamento.Items.Clear()

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = ? ORDER BY NumeroRiga"

        DbCmd.CommandText = g_Comando
        DbCmd.Parameters.AddWithValue("@RiferimentoCombo", "F_SchedaAssistenza_StatiAvanzamento_" & CodiceSchedaAssistenza.Text)
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead IsNot Nothing AndAlso DbRead.HasRows = True Then

            Do While DbRead.Read()
                If DbRead!Descrizione <> "" Then
                    ComboStatiAvanzamento.Items.Add(DbRead!Descrizione)
                End If
            Loop

        End If

        DbRead.Close()

        ' When the table has no stages for this sheet kind, five built-in stages are used, so the
        ' list is never empty.
        If ComboStatiAvanzamento.Items.Count = 0 Then
            ComboStatiAvanzamento.Items.Add("Accettato")
            ComboStatiAvanzamento.Items.Add("Preso in carico")
            ComboStatiAvanzamento.Items.Add("In riparazione")
            ComboStatiAvanzamento.Items.Add("Riparato")
            ComboStatiAvanzamento.Items.Add("Riconsegnato")
        End If

        ' The progress control runs from 0 to the last item index. With the five built-in stages,
        ' Maximum is 4, so each control value matches one combo item.
        AvanzamentoRiparazione.Maximum = ComboStatiAvanzamento.Items.Count - 1

        ' Called only after Maximum has been set from the refreshed list.
        AggiornaStatoAvanzamento()

        On Error GoTo 0

    End Sub

    Public Sub CaricaComboIncaricati()

        ' Unlike the other loaders, a failure jumps to ErroreCaricamento and is reported to the
        ' user instead of being skipped.
        On Error GoTo ErroreCaricamento


        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim IncaricatoAttuale As String

        DbCmd = New OleDb.OleDbCommand

        ' The flag stays True while the list is cleared, refilled and the old text put back.
        ' If the query fails, the handler at the end puts the old text back and resets it.
        NonEseguireSelectIndexChangedIncaricato = True

        IncaricatoAttuale = Incaricato.Text
        Incaricato.Text = ""
        Incaricato.Items.Clear()
        Incaricato.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_SchedaAssistenza_Incaricati' ORDER BY NumeroRiga"

        DbCmd.CommandText = g_Comando
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead.HasRows = True Then

            Do While DbRead.Read()
                If DbRead!Descrizione <> "" Then
                    Incaricato.Items.Add(DbRead!Descrizione)
                End If
            Loop

        End If

        DbRead.Close()

        Incaricato.Text = IncaricatoAttuale

        NonEseguireSelectIndexChangedIncaricato = False

        On Error GoTo 0
        ' Exit Sub keeps the success path from running into the error handler below.
        Exit Sub
ErroreCaricamento:
        ' Closes the reader only if it was opened and is still open, then puts back the previous
        ' text and clears the guard flag, so later selection changes are handled again.
        If DbRead IsNot Nothing AndAlso Not DbRead.IsClosed Then DbRead.Close()
        Incaricato.Text = IncaricatoAttuale
        NonEseguireSelectIndexChangedIncaricato = False
        MessageBox.Show("Impossibile caricare l'elenco degli incaricati: " & Err.Description)
    End Sub

    ''' <summary>
    ''' Same reload pattern as the other TabellaDatiCombo combos, using the fixed key
    ''' F_SchedaAssistenza_DescrizioneArticolo. The text typed before the reload survives even if it
    ''' is not in the list.
    ''' </summary>
    Public Sub CaricaComboDescrizioneArticolo()

        On Error Resume Next


        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim ValoreAttuale As String

        DbCmd = New OleDb.OleDbCommand

        ValoreAttuale = DescrizioneArticolo.Text
        DescrizioneArticolo.Text = ""
        DescrizioneArticolo.Items.Clear()
        DescrizioneArticolo.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_SchedaAssistenza_DescrizioneArticolo' ORDER BY NumeroRiga"

        DbCmd.CommandText = g_Comando
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead IsNot Nothing AndAlso DbRead.HasRows = True Then

            Do While DbRead.Read()
                If DbRead!Descrizione <> "" Then
                    DescrizioneArticolo.Items.Add(DbRead!Descrizione)
                End If
            Loop

        End If

        DbRead.Close()

        DescrizioneArticolo.Text = ValoreAttuale

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Reloads the brand suggestions under the fixed key F_SchedaAssistenza_MarcaArticolo and keeps
    ''' the current text.
    ''' </summary>
    Public Sub CaricaComboMarcaArticolo()

        On Error Resume Next


        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim ValoreAttuale As String

        DbCmd = New OleDb.OleDbCommand

        ValoreAttuale = MarcaArticolo.Text
        MarcaArticolo.Text = ""
        MarcaArticolo.Items.Clear()
        MarcaArticolo.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_SchedaAssistenza_MarcaArticolo' ORDER BY NumeroRiga"

        DbCmd.CommandText = g_Comando
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead IsNot Nothing AndAlso DbRead.HasRows = True Then

            Do While DbRead.Read()
                If DbRead!Descrizione <> "" Then
                    MarcaArticolo.Items.Add(DbRead!Descrizione)
                End If
            Loop

        End If

        DbRead.Close()

        MarcaArticolo.Text = ValoreAttuale

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Reloads the model suggestions under the fixed key F_SchedaAssistenza_ModelloArticolo and
    ''' keeps the current text.
    ''' </summary>
    Public Sub CaricaComboModelloArticolo()

        On Error Resume Next


        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim ValoreAttuale As String

        DbCmd = New OleDb.OleDbCommand

        ValoreAttuale = ModelloArticolo.Text
        ModelloArticolo.Text = ""
        ModelloArticolo.Items.Clear()
        ModelloArticolo.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_SchedaAssistenza_ModelloArticolo' ORDER BY NumeroRiga"

        DbCmd.CommandText = g_Comando
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead IsNot Nothing AndAlso DbRead.HasRows = True Then

            Do While DbRead.Read()
                If DbRead!Descrizione <> "" Then
                    ModelloArticolo.Items.Add(DbRead!Descrizione)
                End If
            Loop

        End If

        DbRead.Close()

        ModelloArticolo.Text = ValoreAttuale

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' Fills two parallel combos with the active document types that a sheet can be converted to:
    ''' codes in CodiceDocumentoTrasforma, labels in DocTrasforma. Both receive items in the same
    ''' order, so one SelectedIndex identifies the same type in both.
    ''' </summary>
    Public Sub CaricaDocumentiTrasforma()

        On Error Resume Next

        Dim DbCmd, DbCmd2 As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim ValoreAttuale As String
        Dim PredefinitoTrovato As Boolean

        DbCmd = New OleDb.OleDbCommand
        DbCmd2 = New OleDb.OleDbCommand

        ValoreAttuale = CodiceDocumentoTrasforma.Text
        CodiceDocumentoTrasforma.Text = ""
        CodiceDocumentoTrasforma.Items.Clear()
        ' The old text is put back after the clear. If the query returns no rows, the previous
        ' selection stays in place.
        CodiceDocumentoTrasforma.Text = ValoreAttuale

        GruppoNumerazioneTrasforma.Text = ""


        ValoreAttuale = DocTrasforma.Text
        DocTrasforma.Text = ""
        DocTrasforma.Items.Clear()
        DocTrasforma.Text = ValoreAttuale

        GruppoNumerazioneTrasforma.Text = ""

        ' Own documents (DocumentoDaTerzi = 0) are sorted by Ordinamento and come before
        ' third-party ones, which are sorted by OrdinamentoIngresso.
        g_Comando = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice where Attivo = 1 ORDER BY DocumentoDaTerzi, IIF(DocumentoDaTerzi = 0, Ordinamento, OrdinamentoIngresso) "

        DbCmd.CommandText = g_Comando
        DbCmd.Connection = ConnessioneDB
        DbRead = DbCmd.ExecuteReader
        If DbRead IsNot Nothing AndAlso DbRead.HasRows = True Then

            Do While DbRead.Read()
                CodiceDocumentoTrasforma.Items.Add(DbRead!Codice)

                DocTrasforma.Items.Add(DbRead!Documento & "  (" & DbRead!Codice & ")")

                ' Setting the code text selects the matching item, and its index is then copied to
                ' the label combo. If several rows are marked Predefinito, the last one read wins.
                If DbRead!Predefinito = 1 Then
                    CodiceDocumentoTrasforma.Text = DbRead!Codice
                    DocTrasforma.SelectedIndex = CodiceDocumentoTrasforma.SelectedIndex
                    GruppoNumerazioneTrasforma.Text = DbRead!Gruppo
                    PredefinitoTrovato = True
                End If

            Loop

            ' Without a default type, the first active type by Ordinamento is selected, along with
            ' its numbering group.
            If PredefinitoTrovato = False Then

                g_Comando = "Select * FROM TabellaTipiDiDocumenti WHERE attivo = 1 order by Ordinamento "

                DbCmd2.CommandText = g_Comando
                DbCmd2.Connection = ConnessioneDB
                With DbCmd2.ExecuteReader
                    If .HasRows = True Then
                        .Read()
                        CodiceDocumentoTrasforma.Text = !Codice
                        DocTrasforma.SelectedIndex = CodiceDocumentoTrasforma.SelectedIndex
                        GruppoNumerazioneTrasforma.Text = !Gruppo
                    End If
                    .Close()
                End With

            End If

        End If

        DbRead.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets captions, visible groups, positions and print buttons for the current sheet kind. It
    ''' then loads the VAT-included flag and the price list that are stored separately for each
    ''' kind.
    ''' </summary>
    Public Sub PreparaTipoScheda()

        Select Case CodiceSchedaAssistenza.Text

            Case "INT"

                Label1.Text = "Data / Ora Intervento ..."

                LabelInterventoRiparazioneRichiesta.Text = "Intervento Richiesto"
                LabelInterventoRiparazioneEffettuata.Text = "Intervento Effettuato"

                GroupBoxDestinazione.Visible = True

                GroupBoxStatoIntervento.Visible = True
                GroupBoxAvanzamentoRiparazione.Visible = False

                GroupBoxDurataIntervento.Visible = True

                OraIntervento.Visible = True

                GroupBoxInformazioniArticolo.Visible = False

                GroupBox1.Height = 80

                GroupBoxIncaricato.Location = New Point(4, 213)

                GroupBoxInterventoRiparazioneEffettuata.Visible = True
                GroupBoxInterventoRiparazioneRichiesta.Height = 108

                ' The request box is anchored left, right and top, so it widens with the window
                ' but keeps its height.
                GroupBoxInterventoRiparazioneRichiesta.Anchor = AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top

                StampaModuloDiUscita.Visible = True

                StampaSchedaIntervento.Visible = True
                StampaAccettazione.Visible = False
                StampaSchedaRiparazione.Visible = False

                ' Chr(34) adds double quotes around the caption named in the checkbox text.
                NonRiportareInterventoRiparazioneEffettuata.Text = "Non riportare descrizione " & Chr(34) & "Intervento Effettuato" & Chr(34)

                ' Only intervention sheets reload the time combo, since repair sheets hide it.
                AggiornaComboOrario()

                Email.BackColor = Color.White
                LabelEmail.BackColor = Email.BackColor

                LinkVisualizzaSchedaOnLine.Visible = False

                ' The import-from-app button is only ever shown here, for a cloud archive that is
                ' not local SQL. The RIP branch hides it.
                If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
                    ImportaRigheDaApp.Visible = True
                End If

            Case "RIP"

                Label1.Text = "Data Accettazione ..."

                LabelInterventoRiparazioneRichiesta.Text = "Malfunzionamento Riscontrato"
                LabelInterventoRiparazioneEffettuata.Text = "Riparazione Effettuata"

                GroupBoxDestinazione.Visible = False

                GroupBoxStatoIntervento.Visible = False
                GroupBoxAvanzamentoRiparazione.Visible = True

                GroupBoxDurataIntervento.Visible = False

                OraIntervento.Visible = False

                GroupBoxInformazioniArticolo.Visible = True

                GroupBox1.Height = 55

                GroupBoxIncaricato.Location = New Point(4, 188)
                GroupBoxInterventoRiparazioneEffettuata.Visible = True
                GroupBoxInterventoRiparazioneRichiesta.Height = 108

                GroupBoxInterventoRiparazioneRichiesta.Anchor = AnchorStyles.Left + AnchorStyles.Right + AnchorStyles.Top

                StampaAccettazione.Visible = True
                StampaSchedaRiparazione.Visible = True

                StampaModuloDiUscita.Visible = False
                StampaSchedaIntervento.Visible = False

                NonRiportareInterventoRiparazioneEffettuata.Text = "Non riportare descrizione " & Chr(34) & "Riparazione Effettuata" & Chr(34)

                ' When repair customers are sent email, the Email box takes the same back colour
                ' as RagioneSociale. Otherwise it stays white. Its label follows either way.
                If g_InviaMailAClienteRiparazioni = True Then
                    Email.BackColor = RagioneSociale.BackColor
                Else
                    Email.BackColor = Color.White
                End If
                LabelEmail.BackColor = Email.BackColor

                ' The online-sheet link is shown only when repair status publishing is on.
                If g_PubblicaStatoRiparazione = True Then
                    LinkVisualizzaSchedaOnLine.Visible = True
                End If

                ImportaRigheDaApp.Visible = False

            Case "INP"

        End Select

        ' The stored setting is an integer per sheet kind, for example under the key
        ' F_SchedaAssistenza_IvaInclusa_INT, and it is converted to the checkbox state.
        IvaInclusa.Checked = Converti10(LeggiVarInteger("F_SchedaAssistenza_IvaInclusa_" & CodiceSchedaAssistenza.Text))

        ' The price-list key has no separator before the code, for example
        ' F_SchedaAssistenza_ListinoInUsoRIP. On first use, "Vendita 1" is saved, so the read
        ' below always finds a value.
        If LeggiVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text) = "" Then
            ScriviVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text, "Vendita 1")
        End If
        Listino.Text = LeggiVarString("F_SchedaAssistenza_ListinoInUso" & CodiceSchedaAssistenza.Text)

        ColoraLabelTitolo()

    End Sub

    ''' <summary>
    ''' Shows the attachment count on the button, for example "Allegati (3)", and switches its
    ''' image. The plain text "Allegati ..." means there are no attachments, and CancellaAllegati
    ''' tests for exactly this text.
    ''' </summary>
    Public Sub AggiornaLabelAllegati()

        Dim Totale As Integer = 0

        Allegati.Text = "Allegati ..."
        Allegati.Image = ImmagineAllegati1.Image

        Totale = ContaNumeroAllegati(Val(Indice.Text))

        If Totale > 0 Then
            Allegati.Text = "Allegati (" & Totale & ")"
            Allegati.Image = ImmagineAllegati.Image
        Else
            Allegati.Text = "Allegati ..."
            Allegati.Image = ImmagineAllegati1.Image
        End If

    End Sub

    ''' <summary>
    ''' Counts the TabellaAllegati rows linked to this sheet. The query is built from
    ''' Val(Indice.Text), so an empty or non-numeric index looks up index 0. Both a NULL count and
    ''' an empty result give 0.
    ''' </summary>
    Public Function ContaNumeroAllegati(ByVal IndiceDocumentoTMP As Long) As Integer

        Dim DbCmd As OleDb.OleDbCommand
        Dim DbRead As OleDb.OleDbDataReader
        Dim Comando As String

        DbCmd = New OleDb.OleDbCommand

        Comando = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'SchedaAssistenza'"

        ' In the cloud archive, the Access-style query text is passed through TraduciQueryPerSQL
        ' before it runs.
        If g_ArchivioinCloud = True Then Comando = TraduciQueryPerSQL(Comando)

        DbCmd.CommandText = Comando

        DbCmd.Connection = ConnessioneDB

        DbRead = DbCmd.ExecuteReader()

        If DbRead.HasRows Then

            DbRead.Read()

            If IsDBNull(DbRead!SommaFile) = False Then

                ContaNumeroAllegati = CInt(DbRead!SommaFile)

            Else

                ContaNumeroAllegati = 0

            End If

        Else

            ContaNumeroAllegati = 0

        End If

        DbRead.Close()


    End Function

    Private Sub Allegati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Allegati.Click

        ' The shared global tells F_Allegati which kind of document opened it, and must be set
        ' before the modal dialog is shown.
        g_ChiChiamaFinestraAllegati = "SchedaAssistenza"

        F_Allegati.ShowDialog()

        ' The count is refreshed after the dialog closes, since attachments may have been added or
        ' removed there.
        AggiornaLabelAllegati()

    End Sub

    ''' <summary>
    ''' Removes the stored attachment files for the current sheet, then deletes their
    ''' TabellaAllegati rows. The button text set by AggiornaLabelAllegati decides whether anything
    ''' is done.
    ''' </summary>
    Public Sub CancellaAllegati()

        Dim DbCmd As OleDb.OleDbCommand
        Dim DbCmd2 As OleDb.OleDbCommand
        Dim Comando As String
        Dim DbRead As OleDb.OleDbDataReader
        Dim DatabaseUtilizzato As String

        DbCmd = New OleDb.OleDbCommand

        DbCmd2 = New OleDb.OleDbCommand

        If Allegati.Text = "Allegati ..." Then

        Else

            DatabaseUtilizzato = g_TipoDatabaseUtilizzato

            Select Case DatabaseUtilizzato

                Case "Access"

                    ' For Access, the whole attachment folder is deleted recursively.
                    If IO.Directory.Exists(PercorsoAllegatiDocumento) Then IO.Directory.Delete(PercorsoAllegatiDocumento, True)

                Case "SQLServerLocale"

                Case "inCloud"

                    ' The rows are read before they are deleted below, because their Nome column
                    ' gives each remote file name.
                    Comando = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'SchedaAssistenza'"
                    Comando = TraduciQueryPerSQL(Comando)

                    DbCmd.CommandText = Comando
                    DbCmd.Connection = ConnessioneDB
                    DbRead = DbCmd.ExecuteReader
                    If DbRead.HasRows = True Then

                        Do While DbRead.Read()
                            ' Each file path is built as
                            ' URLGeneraleFTP/g_CloudCode/SchedaAssistenza/<index>/<Nome>; sheet 42
                            ' with foto.jpg, for example, gives .../SchedaAssistenza/42/foto.jpg.
                            ' The files are deleted before the folder that contains them.
                            DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/SchedaAssistenza/" & Val(Indice.Text) & "/" & DbRead!Nome, UserFTP, PasswordFTP)
                        Loop

                    End If
                    DbRead.Close()

                    DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/SchedaAssistenza/" & Val(Indice.Text), UserFTP, PasswordFTP)

            End Select

            ' The table rows are deleted for every database type, after any file removal.
            g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'SchedaAssistenza'"
            DbCmd2.CommandText = g_Comando
            DbCmd2.Connection = ConnessioneDB
            DbCmd2.ExecuteNonQuery()
            DbCmd2.Dispose()

        End If

    End Sub

End Class
