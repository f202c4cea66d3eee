' Drives the main part of the customer/supplier record form: loading the form, picking a record by
' name, deleting it, checking for duplicates and moving between fields with Enter. The load step
' sets up the form and fills the lookup lists. It then opens a record if another form passed its
' index through g_IndiceAnagrafica. Two combos, Indice and RagioneSociale, are filled in the same
' order, so a position chosen in the name list gives the key at the same position. A handful of
' form flags tie the handlers together: Modificato, NonFareSelectChangeRagioneSociale,
' FareSelectionChangeRagioneSociale and NoMSGConfermaOperazione. Every query goes through the
' shared g_Comando text and the shared ConnessioneDB connection.
Imports Sollerix.FunzioniGenerali
Imports Sollerix.DichiarazioniGenerali
Imports System.Drawing.Printing
Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters. The lookup lists and grids are filled before any record is
    ''' loaded. Modificato is cleared only at the very end, because earlier steps (such as the text
    ''' reset in CaricaComboRagioneSociale) fire RagioneSociale_TextChanged, which sets it.
    ''' </summary>
    Private Sub F_SchedaAnagrafica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If DichiarazioniGenerali.g_IconaFormImposta = True Then
            Me.Icon = DichiarazioniGenerali.g_IconaForm
        End If

        ' Towns archive used by the fiscal code, town and postcode lookups (as F_Documenti does).
        ConnessioneDBCOMUNI = New OleDb.OleDbConnection
        ' The shared towns archive is used when its file exists. Otherwise the old path is used
        ' without checking that it exists. Only the connection string is built here; the new
        ' connection is not opened in this method.
        If System.IO.File.Exists(g_PercorsoArchivioComuniASShared) Then
            g_StringaConnessioneDBCOMUNI = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoArchivioComuniASShared
        Else
            g_StringaConnessioneDBCOMUNI = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & g_PercorsoArchivioComuniOLD
        End If

        If 1 = 0 Then
            PictureBox1.Visible = False
        End If

        Me.Text = "Sollerix    -    Scheda Anagrafica"
        ' The title gets a company suffix. For Access it is the database file name without its
        ' extension, so "Azienda1.mdb" gives "Azienda1". For a local SQL Server it is the database
        ' name. Any other database type leaves the title without a company part.
        Select Case DichiarazioniGenerali.g_TipoDatabaseUtilizzato
            Case Is = "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(DichiarazioniGenerali.g_DBNome) & """"
            Case Is = "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & DichiarazioniGenerali.g_NomeDatabaseSQLLocale & """"
            Case Else
        End Select

        GrigliaCodiciDestinazioni.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaCodiciDestinazioni.DefaultCellStyle.ForeColor = Color.Black

        GrigliaTipologiaAnagrafica.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaTipologiaAnagrafica.DefaultCellStyle.ForeColor = Color.Black

        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        Dim TT1 As New System.Windows.Forms.ToolTip()
        TT1.SetToolTip(Me.ProponiCodice, "Proponi codice anagrafica")
        TT1.SetToolTip(Me.StampaFoglioAdesivoPerPacchi, "Stampa etichetta per spedizione pacco")

        ' These restrictions apply to every user except "Amministratore". Advanced search follows
        ' its permission, and the credit/debit report is disabled without the due-dates
        ' permission. TabPage5 is always removed, and the labels button is hidden without the
        ' labels permission.
        If DichiarazioniGenerali.g_Utente <> "Amministratore" Then
            If DichiarazioniGenerali.g_PermessiAnagraficheRicercaAvanzata = True Then
                Me.Ricerca.Enabled = True
            Else
                Me.Ricerca.Enabled = False

            End If

            If DichiarazioniGenerali.g_PermessiScadenzario = False Then
                Me.StampaSituazioneCreditiDebiti.Enabled = False
            End If
            Me.TabControl1.TabPages.Remove(TabPage5)

            If DichiarazioniGenerali.g_PermessiStampaEtichette = False Then
                Me.Etichette.Visible = False
            End If
        End If

        ' This runs only on activated installs. If web-service updates are enabled, the manual
        ' update button is shown and PartitaIva is narrowed to width 121. Otherwise the update
        ' timer is started instead.
        If DichiarazioniGenerali.g_Attivato = True Then
            If DichiarazioniGenerali.g_AggiornamentoDatiAnagraficaTramiteWebService = True Then
                AggiornaAnagraficaWebService.Visible = True
                Me.PartitaIva.Width = 121
            Else
                TimerAggiornamentoAnagraficaTramiteWebService.Enabled = True
                TimerAggiornamentoAnagraficaTramiteWebService.Start()
            End If
        End If

        ' These default-choice controls are taken out of the tab order, so keyboard navigation
        ' skips them.
        PredefinitoEmail1.TabStop = False
        PredefinitoEmail2.TabStop = False
        PredefinitoSitoWeb1.TabStop = False
        PredefinitoSitoWeb2.TabStop = False

        ' With the archive in the cloud, TabPage2 is not offered.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            Me.TabControl1.TabPages.Remove(Me.TabPage2)
        End If

        ' The grid must be filled before the next line sets row 0. With no rows, Rows(0) would
        ' throw.
        CaricaGrigliaTipologieAnagrafiche()

        ' The second cell of the first row is ticked, so a new record starts with the first type
        ' selected.
        Me.GrigliaTipologiaAnagrafica.Rows(0).Cells(1).Value = True

        ' The preference is stored as an integer and goes through Converti10 before it sets the
        ' checkbox.
        ProponiCodiceAutomaticamente.Checked = Converti10(LeggiVarInteger("F_SchedaAnagrafica_ProponiCodiceAutomaticamente"))

        ' A custom caption for the extra field is used only when one is saved, with a colon added:
        ' "Note" shows as "Note:".
        If LeggiVarString("LabelCampoAltro_Anagrafica") <> "" Then
            LabelCampoAltro.Text = LeggiVarString("LabelCampoAltro_Anagrafica") & ":"
        End If

        Me.LabelCampo1.Text = DichiarazioniGenerali.g_NomeCampo1Anagrafica
        Me.LabelCampo2.Text = DichiarazioniGenerali.g_NomeCampo2Anagrafica
        Me.LabelCampo3.Text = DichiarazioniGenerali.g_NomeCampo3Anagrafica
        Me.LabelCampo4.Text = DichiarazioniGenerali.g_NomeCampo4Anagrafica
        Me.LabelCampo5.Text = DichiarazioniGenerali.g_NomeCampo5Anagrafica
        Me.LabelCampo6.Text = DichiarazioniGenerali.g_NomeCampo6Anagrafica
        Me.LabelCampo7.Text = DichiarazioniGenerali.g_NomeCampo7Anagrafica
        Me.LabelCampo8.Text = DichiarazioniGenerali.g_NomeCampo8Anagrafica
        Me.LabelCampo9.Text = DichiarazioniGenerali.g_NomeCampo9Anagrafica

        ' The agents list is loaded only when agents exist.
        If DichiarazioniGenerali.g_EsistenzaAgenti = True Then
            CaricaAgenti()
        End If

        CaricaCodiciBanche()

        CaricaPagamenti()

        CaricaCodiciIva()

        CaricaDescrizioneSpese()

        CaricaComboZone()

        DimensionaGriglia()

        CaricaComboRagioneSociale()

        ' With automatic proposal on, a new code is calculated right away, so a blank form is
        ' ready for a new record.
        If ProponiCodiceAutomaticamente.Checked = True Then
            Codice.Text = CalcolaCodiceAnagrafica()
        End If

        ' g_IndiceAnagrafica is a one-time hand-off. The caller sets the record index, the form
        ' clears its fields, loads by index, then resets the global to 0 so the next opening
        ' starts blank.
        If DichiarazioniGenerali.g_IndiceAnagrafica <> 0 Then
            PulisciCampi()
            Indice.Text = DichiarazioniGenerali.g_IndiceAnagrafica
            CaricaDatiAnagrafica("Indice")
            DichiarazioniGenerali.g_IndiceAnagrafica = 0
        End If

        ' The insert-into-document button appears only when the form was opened from a document
        ' and a record is actually loaded, meaning the index is not 0.
        If DichiarazioniGenerali.g_AnagraficaRichiamataDaDocumento = True And Val(Indice.Text) <> 0 Then
            InserisciAnagraficaInDocumento.Visible = True
        Else
            InserisciAnagraficaInDocumento.Visible = False
        End If

        Dim Tab As String

        ' The last selected tab is restored by name. An unknown name falls back to TabPage1, and
        ' an empty value leaves the default tab.
        Tab = LeggiVarString("F_SchedaAnagrafica_TabSelezionato")

        If Tab <> "" Then
            Select Case Tab
                Case Is = "TabPage1"
                    TabControl1.SelectedTab = TabPage1
                Case Is = "TabPage2"
                    TabControl1.SelectedTab = TabPage2
                Case Is = "TabPage3"
                    TabControl1.SelectedTab = TabPage3
                Case Is = "TabPage4"
                    TabControl1.SelectedTab = TabPage4
                Case Is = "TabPage5"
                    TabControl1.SelectedTab = TabPage5
                Case Else
                    TabControl1.SelectedTab = TabPage1
            End Select
        End If

        Codice.Focus()


        ' A private company cannot also be a public administration. AggiornaSituazioneCampiPA then
        ' lines up the public-administration fields with the two checkboxes.
        If AziendaPrivata.Checked = True Then
            PubblicaAmministrazione.Checked = False
        End If

        AggiornaSituazioneCampiPA()

        Modificato = False

        PrimoLoad = False
    End Sub

    ''' <summary>
    ''' Deletion has three guards: a record must be selected, the user must confirm, and the record
    ''' must not appear in any document. After that, the record and its rows in the destinations,
    ''' supplier-articles and attendance-diary tables are deleted, all keyed on the same index.
    ''' Attachments and the image are removed last.
    ''' </summary>
    Private Sub Cancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancella.Click

        Dim ComandoCanc As New OleDb.OleDbCommand

        If Val(Indice.Text) = 0 Then
            MsgBox("Selezionare l'anagrafica da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare l'anagrafica: " & RagioneSociale.Text & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' A record used as the holder of any document cannot be deleted. The message suggests
        ' marking it inactive instead.
        If EsistenzaAnagraficaNeiDocumenti(Val(Indice.Text)) = True Then
            MsgBox("Attenzione, esistono dei movimenti che hanno come intestatario l'anagrafica selezionata, impossibile cancellare! (si può ovviare impostando l'anagrafica come non Attiva)", MsgBoxStyle.Critical)
            Exit Sub
        End If


        ' Val turns the index text into a number, so the key is added to the command as a numeric
        ' value.
        DichiarazioniGenerali.g_Comando = "DELETE from TabellaAnagrafiche where indice = " & Val(Indice.Text) & " "

        ComandoCanc.CommandText = DichiarazioniGenerali.g_Comando
        ComandoCanc.Connection = DichiarazioniGenerali.ConnessioneDB
        ComandoCanc.ExecuteNonQuery()
        ComandoCanc.Dispose()

        DichiarazioniGenerali.g_Comando = "DELETE from TabellaDestinazioniAnagrafica where IndiceAnagrafica = " & Val(Indice.Text)

        ComandoCanc.CommandText = DichiarazioniGenerali.g_Comando
        ComandoCanc.Connection = DichiarazioniGenerali.ConnessioneDB
        ComandoCanc.ExecuteNonQuery()
        ComandoCanc.Dispose()

        DichiarazioniGenerali.g_Comando = "DELETE from TabellaFornitoriArticoli where IndiceFornitore = " & Val(Indice.Text)

        ComandoCanc.CommandText = DichiarazioniGenerali.g_Comando
        ComandoCanc.Connection = DichiarazioniGenerali.ConnessioneDB
        ComandoCanc.ExecuteNonQuery()
        ComandoCanc.Dispose()

        DichiarazioniGenerali.g_Comando = "DELETE from TabellaDiarioPresenze where IndiceDipendente = " & Val(Indice.Text)
        ComandoCanc.CommandText = DichiarazioniGenerali.g_Comando
        ComandoCanc.Connection = DichiarazioniGenerali.ConnessioneDB
        ComandoCanc.ExecuteNonQuery()
        ComandoCanc.Dispose()

        CancellaAllegati()

        Call CancellaImmagine(Val(Indice.Text))

        If DichiarazioniGenerali.g_DisabilitaLogOperazioni = False Then
            ScriviLog(DichiarazioniGenerali.g_Utente, My.Computer.Name, DateTime.Now, "Cancellata anagrafica cliente (" & Codice.Text & " - " & Me.RagioneSociale.Text & ")", False)
        End If

        ' The flags are reset and the list position set to 0 before Nuova_Click, so the form
        ' starts again from a blank record. AnagraficaCancellata records that this reset follows a
        ' deletion.
        NonFareSelectChangeRagioneSociale = False

        Modificato = False

        DichiarazioniGenerali.g_RigaSelezionataElencoAnagrafiche = 0

        AnagraficaCancellata = True

        Nuova_Click("", AcceptButton)

        ' F_MsgBox is shown modally only after the form has already been reset.
        F_MsgBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Setting the selection length to the full text length selects the code from the current
    ''' selection start, so typing replaces the existing code.
    ''' </summary>
    Private Sub Codice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Codice.Click
        Codice.SelectionLength = Codice.TextLength
    End Sub

    Private Sub Codice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Codice.GotFocus

        Codice.SelectionLength = Codice.TextLength
    End Sub

    ''' <summary>
    ''' Enter on the code looks the record up by the typed code, but only when no record is loaded
    ''' (index 0), then moves to RagioneSociale. Esc closes the form only when g_AperturaConInvio is
    ''' set.
    ''' </summary>
    Private Sub Codice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Codice.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            If Val(Indice.Text) = 0 Then
                CaricaDatiAnagrafica("Codice")
            End If
            RagioneSociale.Focus()
        End If
        If KeyAscii = 27 And DichiarazioniGenerali.g_AperturaConInvio = True Then Close()
        ' Enter is marked handled so the text box does not process the carriage return itself.
        ' Each KeyPress handler below does the same.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Returns True when any record matches the typed value, whether or not it is the record being
    ''' shown. For "PartitaIva", both the plain and the "IT"-prefixed forms match, so "01234567890"
    ''' also finds "IT01234567890". For "CodiceFiscale" the match is exact. Only these two values of
    ''' CercaDa set the query text, so callers must pass one of them.
    ''' </summary>
    Overloads Function CercaAnagraficaDa(ByVal CercaDa As String) As Boolean

        Dim ComandoRic As New OleDb.OleDbCommand
        Dim Rec As OleDb.OleDbDataReader

        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            DichiarazioniGenerali.g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ? "
            ComandoRic.Parameters.AddWithValue("?", PartitaIva.Text)
            ComandoRic.Parameters.AddWithValue("?", "IT" & PartitaIva.Text)
        End If

        If CercaDa = "CodiceFiscale" Then
            DichiarazioniGenerali.g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = ? "
            ComandoRic.Parameters.AddWithValue("?", CodiceFiscale.Text)
        End If

        ComandoRic.CommandText = DichiarazioniGenerali.g_Comando
        ComandoRic.Connection = DichiarazioniGenerali.ConnessioneDB
        Rec = ComandoRic.ExecuteReader

        ' Only the presence of rows matters. The reader is closed before returning, so the shared
        ' connection is free for the next command.
        If Rec.HasRows = True Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If

        Rec.Close()

    End Function

    ''' <summary>
    ''' The duplicate warning is hidden while the name is being edited. The LostFocus handlers work
    ''' it out again.
    ''' </summary>
    Private Sub RagioneSociale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus
        AttenzioneAnagraficaEsistente.Visible = False
    End Sub

    ''' <summary>
    ''' The Enter chain goes RagioneSociale, Cognome, Nome, Indirizzo, Cap. It follows the order of
    ''' the name fields rather than the order of the handlers in this file.
    ''' </summary>
    Private Sub RagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Cognome.Focus()
        If KeyAscii = 27 And DichiarazioniGenerali.g_AperturaConInvio = True Then Close()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp

    End Sub

    ''' <summary>
    ''' The duplicate check runs when at least one of business name, surname or first name has text.
    ''' Nome and Cognome run the same check on LostFocus.
    ''' </summary>
    Private Sub RagioneSociale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus

        If RagioneSociale.Text <> "" Or Nome.Text <> "" Or Cognome.Text <> "" Then
            ControllaEsistenzaAnagrafica(Cognome.Text, Nome.Text, RagioneSociale.Text, Codice.Text)
        End If

    End Sub

    ''' <summary>
    ''' This acts only for an existing record (index above 0) with unsaved changes, while
    ''' FareSelectionChangeRagioneSociale is False. Answering No reloads the record by index and
    ''' discards the edits. Answering Yes sets NoMSGConfermaOperazione before calling Salva_Click.
    ''' </summary>
    Private Sub RagioneSociale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.Click

        If Modificato = True And FareSelectionChangeRagioneSociale = False And Val(Indice.Text) > 0 Then
            If MsgBox("Attenzione, l'anagrafica è stata modificata, salvare le modifiche apportate?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then

                CaricaDatiAnagrafica("Indice")

                NoMSGConfermaOperazione = False
            Else
                NoMSGConfermaOperazione = True

                Salva_Click("", AcceptButton)

            End If
        End If

    End Sub

    ''' <summary>
    ''' The selected position in the name list is looked up at the same position in Indice, which
    ''' CaricaComboRagioneSociale fills in the same order. Under On Error Resume Next, a failing
    ''' step does not stop the handler: with SelectedIndex -1 the lookup fails and Indice keeps its
    ''' previous text.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged

        On Error Resume Next

        ' NonFareSelectChangeRagioneSociale lets other code change the selection without loading a
        ' record.
        If NonFareSelectChangeRagioneSociale = True Then Exit Sub

        FareSelectionChangeRagioneSociale = False

        Indice.Text = Indice.Items(RagioneSociale.SelectedIndex)

        ' A zero index (Val of an empty or non-numeric text) clears the form and proposes a new
        ' code before the load.
        If Val(Indice.Text) = 0 Then
            PulisciCampi()
            Codice.Text = CalcolaCodiceAnagrafica()
        End If

        Cursor = Cursors.WaitCursor

        CaricaDatiAnagrafica("Indice")

        Cursor = Cursors.Default

        ' On a cloud archive that is not local SQL, the combo is switched to Simple and back.
        ' Pending messages are processed in between, so the change of style takes effect before it
        ' is reverted.
        If DichiarazioniGenerali.g_ArchivioinCloud = True And DichiarazioniGenerali.g_ArchivioSQLLocale = False Then

            RagioneSociale.DropDownStyle = ComboBoxStyle.Simple

            Application.DoEvents()

            RagioneSociale.DropDownStyle = ComboBoxStyle.DropDown
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Every text change marks the record as modified, including changes made by code, such as
    ''' loading or restoring text.
    ''' </summary>
    Private Sub RagioneSociale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Fills both combos in step, sorted by business name: item i of Indice is the key of item i of
    ''' RagioneSociale. Records with an index of 0 or below are left out. The visible text of each
    ''' combo is saved and put back around Items.Clear, so the record on screen keeps showing while
    ''' the lists are rebuilt.
    ''' </summary>
    Sub CaricaComboRagioneSociale()

        Dim ComandoRag As New OleDb.OleDbCommand
        Dim RecRag As OleDb.OleDbDataReader
        Dim TempTextRagioneSociale As String

        TempTextRagioneSociale = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = TempTextRagioneSociale

        TempTextRagioneSociale = Indice.Text
        Indice.Text = ""
        Indice.Items.Clear()
        Indice.Text = TempTextRagioneSociale

        Cursor = Cursors.WaitCursor

        DichiarazioniGenerali.g_Comando = " select Indice, RagioneSociale from tabellaanagrafiche where Indice > 0 ORDER by RagioneSociale "

        ComandoRag.CommandText = DichiarazioniGenerali.g_Comando
        ComandoRag.Connection = DichiarazioniGenerali.ConnessioneDB
        RecRag = ComandoRag.ExecuteReader
        If RecRag.HasRows = True Then
            While RecRag.Read = True
                Indice.Items.Add(RecRag.Item("Indice"))
                RagioneSociale.Items.Add(RecRag.Item("RagioneSociale"))
            End While
        End If

        RecRag.Close()

        Cursor = Cursors.Default

    End Sub

    Private Sub ProponiCodice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProponiCodice.Click
        Codice.Text = CalcolaCodiceAnagrafica()
    End Sub

    ''' <summary>
    ''' The suggestion list is rebuilt from up to 99 distinct countries that sort at or after the
    ''' typed text plus a space. For "Fra", the parameter is "Fra ", and "Francia" qualifies because
    ''' a space sorts before "n". Empty values are skipped. The selection is saved and restored
    ''' around Items.Clear so the caret stays where the user left it.
    ''' </summary>
    Private Sub Stato_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.GotFocus

        Dim ComandoSta As New OleDb.OleDbCommand
        Dim RecSta As OleDb.OleDbDataReader
        Dim PosizioneCursoreSelectionStart As Long
        Dim PosizioneCursoreSelectionLength As Long

        PosizioneCursoreSelectionStart = Stato.SelectionStart
        PosizioneCursoreSelectionLength = Stato.SelectionLength

        Stato.Items.Clear()

        Stato.SelectionStart = PosizioneCursoreSelectionStart
        Stato.SelectionLength = PosizioneCursoreSelectionLength

        DichiarazioniGenerali.g_Comando = " select Top 99 stato from TabellaAnagrafiche where stato >=  ?  group by stato ORDER by stato "
        ComandoSta.Parameters.AddWithValue("?", Stato.Text & " ")

        ComandoSta.CommandText = DichiarazioniGenerali.g_Comando
        ComandoSta.Connection = DichiarazioniGenerali.ConnessioneDB
        RecSta = ComandoSta.ExecuteReader
        If RecSta.HasRows = True Then
            While RecSta.Read = True
                If RecSta.Item("Stato") <> "" Then
                    Stato.Items.Add(RecSta.Item("Stato"))
                End If
            End While
        End If

        RecSta.Close()

    End Sub

    ''' <summary>
    ''' Builds the birth-country suggestions the same way as Stato_GotFocus, from the StatoNascita
    ''' column.
    ''' </summary>
    Private Sub StatoNascita_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatoNascita.GotFocus

        Dim ComandoStaNas As New OleDb.OleDbCommand
        Dim RecStaNas As OleDb.OleDbDataReader
        Dim PosizioneCursoreSelectionStart As Long
        Dim PosizioneCursoreSelectionLength As Long

        PosizioneCursoreSelectionStart = StatoNascita.SelectionStart
        PosizioneCursoreSelectionLength = StatoNascita.SelectionLength

        StatoNascita.Items.Clear()

        StatoNascita.SelectionStart = PosizioneCursoreSelectionStart
        StatoNascita.SelectionLength = PosizioneCursoreSelectionLength

        DichiarazioniGenerali.g_Comando = " select Top 99 StatoNascita from TabellaAnagrafiche where StatoNascita >=  ?  group by StatoNascita ORDER by StatoNascita "
        ComandoStaNas.Parameters.AddWithValue("?", StatoNascita.Text & " ")

        ComandoStaNas.CommandText = DichiarazioniGenerali.g_Comando
        ComandoStaNas.Connection = DichiarazioniGenerali.ConnessioneDB
        RecStaNas = ComandoStaNas.ExecuteReader
        If RecStaNas.HasRows = True Then
            While RecStaNas.Read = True
                If RecStaNas.Item("StatoNascita") <> "" Then
                    StatoNascita.Items.Add(RecStaNas.Item("StatoNascita"))
                End If
            End While
        End If

        RecStaNas.Close()

    End Sub

    ''' <summary>
    ''' The current date is passed to the calendar through g_DataSelezionata. An empty result after
    ''' the dialog keeps the existing date, and errors are skipped by On Error Resume Next.
    ''' </summary>
    Private Sub DataNascita_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataNascita.DoubleClick

        On Error Resume Next

        DichiarazioniGenerali.g_DataSelezionata = DataNascita.Text
        F_Calendario.ShowDialog()
        If DichiarazioniGenerali.g_DataSelezionata <> "" Then
            DataNascita.Text = DichiarazioniGenerali.g_DataSelezionata
        End If

        On Error GoTo 0

    End Sub

    Private Sub DataNascita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataNascita.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then LuogoNascita.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Leaving the field normalises the text with ConvertiInDataSenzaMsgbox. If IsDateCris rejects
    ''' the result, the field is cleared without any message, so invalid input is silently erased.
    ''' </summary>
    Private Sub DataNascita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataNascita.LostFocus

        Me.DataNascita.Text = FunzioniGenerali.ConvertiInDataSenzaMsgbox(Me.DataNascita.Text)
        If FunzioniGenerali.IsDateCris(Me.DataNascita.Text) = False Then
            DataNascita.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Runs only for a new record (index 0); for a loaded record it just hides the warning. The
    ''' warning shows when another record has the same business name, or has a business name of
    ''' surname, space, first name together with matching Cognome and Nome: surname "X" and name "Y"
    ''' look for "X Y". OLE DB parameters are positional, so the AddWithValue calls must stay in the
    ''' same order as the ? marks.
    ''' </summary>
    Sub ControllaEsistenzaAnagrafica(ByVal CognomeTMP As String, ByVal NomeTMP As String, ByVal RagioneSocialeTMP As String, ByVal CodiceTMP As String)

        Dim Coman As New OleDb.OleDbCommand
        Dim Rec As OleDb.OleDbDataReader

        If Val(Indice.Text) <> 0 Then
            AttenzioneAnagraficaEsistente.Visible = False
            Exit Sub
        End If

        DichiarazioniGenerali.g_Comando = " select Indice from TabellaAnagrafiche where (RagioneSociale = ?) " & _
         " or (RagioneSociale = ? and Cognome = ? and Nome = ?) " & _
         " and Codice <> ? "
        Coman.Parameters.AddWithValue("?", RagioneSocialeTMP)
        Coman.Parameters.AddWithValue("?", CognomeTMP & " " & NomeTMP)
        Coman.Parameters.AddWithValue("?", CognomeTMP)
        Coman.Parameters.AddWithValue("?", NomeTMP)
        Coman.Parameters.AddWithValue("?", CodiceTMP)

        Coman.CommandText = DichiarazioniGenerali.g_Comando
        Coman.Connection = DichiarazioniGenerali.ConnessioneDB
        Rec = Coman.ExecuteReader

        If Rec.HasRows = True Then
            AttenzioneAnagraficaEsistente.Visible = True
        Else
            AttenzioneAnagraficaEsistente.Visible = False
        End If

        Rec.Close()

    End Sub

    ''' <summary>
    ''' After Nome, Enter goes to Indirizzo and then to Cap. Comune continues through Provincia,
    ''' Stato, PartitaIva, CodiceFiscale and Altro.
    ''' </summary>
    Private Sub Nome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Nome.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Indirizzo.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Nome_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nome.LostFocus

        If RagioneSociale.Text <> "" Or Nome.Text <> "" Or Cognome.Text <> "" Then
            ControllaEsistenzaAnagrafica(Cognome.Text, Nome.Text, RagioneSociale.Text, Codice.Text)
        End If
    End Sub

    Private Sub Cognome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Cognome.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Nome.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Cognome_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cognome.LostFocus

        If RagioneSociale.Text <> "" Or Nome.Text <> "" Or Cognome.Text <> "" Then
            ControllaEsistenzaAnagrafica(Cognome.Text, Nome.Text, RagioneSociale.Text, Codice.Text)
        End If
    End Sub

    Private Sub Indirizzo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Indirizzo.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Cap.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Comune_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Comune.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Provincia.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Provincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Provincia.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Stato.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Stato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Stato.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then PartitaIva.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub PartitaIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIva.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then CodiceFiscale.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub CodiceFiscale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFiscale.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Altro.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' The birth-data chain is DataNascita, LuogoNascita, StatoNascita, then Sconto1 on the next
    ''' group of fields.
    ''' </summary>
    Private Sub LuogoNascita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LuogoNascita.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then StatoNascita.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub StatoNascita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StatoNascita.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Sconto1.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    ''' <summary>
    ''' The contact chain is RiferimentoPersona, TelefonoCasa, TelefonoUfficio, CellularePrivato,
    ''' then CellulareUfficio. Unlike Codice and RagioneSociale, these handlers never close the form
    ''' on Esc.
    ''' </summary>
    Private Sub RiferimentoPersona_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RiferimentoPersona.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TelefonoCasa.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub TelefonoCasa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TelefonoCasa.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then TelefonoUfficio.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub TelefonoUfficio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TelefonoUfficio.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then CellularePrivato.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    ''' <summary>
    ''' This is the last link in this file. CellularePrivato hands Enter on to CellulareUfficio,
    ''' whose own key handling is not in this file.
    ''' </summary>
    Private Sub CellularePrivato_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CellularePrivato.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then CellulareUfficio.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

End Class
