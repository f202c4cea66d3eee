' A Windows Forms window that lists assistance sheets of one kind, interventions ("INT") or
' repairs ("RIP"), filtered by whatever the user has filled in on the form. Picking a type in
' TipoSchedaAssistenza selects the code at the same index in CodiceSchedaAssistenza. That choice
' adapts the layout, enables or disables the intervention date filters and calls AggiornaGriglia.
' AggiornaGriglia empties the grid, builds one SQL query from every filled filter, fills a DataSet
' and binds it to columns created in code. Globals shared with other windows ask for a reload and
' restore the scroll position and selected row on activation. The last chosen type and the window
' size are saved on closing and restored at load and when the form is shown.
Partial Public Class F_ElencoInterventiRiparazioni
    Inherits System.Windows.Forms.Form

#Region "Evento attivazione form"
    Private Sub F_ElencoInterventiRiparazioni_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated        'Attivazione form

        ' With Resume Next, any failing statement below is skipped and the next one runs, so a
        ' stored row index beyond the reloaded rows does not stop the handler.
        On Error Resume Next

        'Mi riposiziono sulla riga precedentemente selezionata
        If g_AggiornaF_ElencoAssistenzeInActivated = True Then

            ' The reload must come before the scroll and selection are restored, so that the
            ' stored indices refer to the rows of the new query.
            Call AggiornaGriglia()

            ' The flag is cleared so that later activations do not reload again until it is set
            ' elsewhere.
            g_AggiornaF_ElencoAssistenzeInActivated = False

        End If

        ' Zero means nothing was stored. The value is cleared after use, so the scroll position is
        ' restored only once.
        If g_PrimaRigaVisualizzata <> 0 Then
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            g_PrimaRigaVisualizzata = 0
        End If

        ' This index is not cleared here, so every later activation selects the same row again,
        ' until it is changed elsewhere or set to zero.
        If g_RigaSelezionataElencoAssistenze <> 0 Then

            Griglia.Focus()

            Griglia.ClearSelection()
            Griglia.Rows(g_RigaSelezionataElencoAssistenze).Selected = True
            ' The Indice text box copies the first grid column, which is hidden but holds the
            ' sheet's Indice, as it is formatted in the grid.
            Indice.Text = Griglia.Rows(g_RigaSelezionataElencoAssistenze).Cells(0).FormattedValue

            Griglia.Focus()

        End If

        On Error GoTo 0

    End Sub

    Private Sub F_ElencoInterventiRiparazioni_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        '##STDFORM Ridimensionamento form #START

        'Controllo se è presente il file che contine le dimensioni delle finestre, in questo caso modifico le dimensione di
        'questa finestra con quelle salvate nel file
        If IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then
            ' ResizeForm.ini in the shared folder has one section per form name. "No" restores the
            ' saved width and height and centres the window, "Si" maximizes it, and any other
            ' value or a missing file keeps the designer size.
            If FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centring uses integer division. For example, a working area 1080 high and a form
                ' 700 high give a Top of 540 - 350 = 190.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf FunzioniGenerali.LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                WindowState = FormWindowState.Maximized
            End If
        End If

        '##STDFORM Ridimensionamento form #END

    End Sub

#End Region

#Region "Chiusura form"
    ''' <summary>
    ''' The current type text is stored so that Load can reopen the window on the same kind of
    ''' sheet. SalvaDimensioniDelForm stores the values that the Shown handler reads back.
    ''' </summary>
    Private Sub F_ElencoInterventiRiparazioni_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Scrivo l'ultimo stato della scheda
        FunzioniGenerali.ScriviVarString("F_ElencoInterventiRiparazioni_Tipo", TipoSchedaAssistenza.Text)

        '##STDFORM Ridimensionamento form #START

        Call FunzioniGenerali.SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

        '##STDFORM Ridimensionamento form #END

    End Sub
    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click

        'Chiudo la maschera corrente
        Me.Close()

    End Sub

#End Region

#Region "Caricamento form"
    Private Sub F_ElencoInterventiRiparazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load       'Caricamento form

        ' The icon is applied only when a global icon has been configured.
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm 'Carica l'icona del Form  

        Text = "Sollerix    -    Elenco Interventi / Riparazioni"

        ' The company is added to the title from the file name for Access, or from the database
        ' name for a local SQL Server. Any other database type leaves the title plain.
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"
                ' For example, a g_DBNome ending in "Demo.mdb" gives the suffix Azienda: "Demo".
                Text = Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)

            Case "SQLServerLocale"
                Text = Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)

        End Select

        'Imposto lo stile della griglia
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        'Carico l'ultimo stato della scheda
        If FunzioniGenerali.LeggiVarString("F_ElencoInterventiRiparazioni_Tipo") <> "" Then
            ' Setting Text to one of the items makes the combo select it, and that selection
            ' change runs the handlers that fill the code combo and load the grid.
            TipoSchedaAssistenza.Text = FunzioniGenerali.LeggiVarString("F_ElencoInterventiRiparazioni_Tipo")
        Else
            ' When no state has been saved yet, the window opens on external interventions.
            TipoSchedaAssistenza.Text = "Intervento Esterno"
        End If

        'Carico le ragioni sociali dell'anagrafica scrittura
        Call CaricaComboRagioneSociale()

        'Carico gli stati
        Call CaricaStati()

        'Carico gli incaricati
        Call CaricaComboIncaricati()

    End Sub
#End Region

#Region "SelectedIndexChanged"
    Private Sub CodiceSchedaAssistenza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceSchedaAssistenza.SelectedIndexChanged

        ' The code and type combos are linked only by position, so their item lists must stay in
        ' the same order. Picking code N shows type N.
        TipoSchedaAssistenza.Text = TipoSchedaAssistenza.Items(CodiceSchedaAssistenza.SelectedIndex)

    End Sub
    Private Sub TipoSchedaAssistenza_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoSchedaAssistenza.SelectedIndexChanged

        ' This mirrors the handler above. Once both indices match, setting the partner's text no
        ' longer changes its selection and the two handlers stop calling each other.
        CodiceSchedaAssistenza.Text = CodiceSchedaAssistenza.Items(TipoSchedaAssistenza.SelectedIndex)

        ' Repairs have no intervention date filter. AggiornaGriglia also applies those dates only
        ' for "INT".
        If CodiceSchedaAssistenza.Text = "RIP" Then
            GroupBoxDataIntervento.Enabled = False
        Else
            GroupBoxDataIntervento.Enabled = True
        End If

        'Aggiorno la griglia
        Call AggiornaGriglia()

        'Carico gli stati
        Call CaricaStati()

    End Sub
#End Region

#Region "TextChanged"
    ''' <summary>
    ''' This handler runs on both events, so the layout follows the code whether it is typed or
    ''' picked. In both layouts GroupBox6 ends at the same bottom edge: 566 + 117 = 683 for "INT"
    ''' and 447 + 236 = 683 for "RIP".
    ''' </summary>
    Private Sub CodiceSchedaAssistenza_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceSchedaAssistenza.TextChanged, CodiceSchedaAssistenza.SelectedIndexChanged ' Mono raises no TextChanged when the text set picks an item

        Select Case CodiceSchedaAssistenza.Text

            Case "INT"

                LabelMenuTitolo.Text = "» elenco interventi ..."
                GroupBoxDestinazione.Visible = True
                GroupBox6.Height = 117
                GroupBox6.Location = New Point(4, 566)

            Case "RIP"
                LabelMenuTitolo.Text = "» elenco riparazioni ..."
                GroupBoxDestinazione.Visible = False
                GroupBox6.Height = 236
                GroupBox6.Location = New Point(4, 447)

            ' Any other text leaves the layout as it was.
            Case Else

        End Select

    End Sub
#End Region

#Region "Colora titolo"
    ''' <summary>
    ''' AggiornaGriglia calls this after every rebuild. "INT" uses the intervention colour, and
    ''' every other code uses a light grey.
    ''' </summary>
    Public Sub ColoraLabelTitolo()

        'Imposto la colorazione del menu principale
        If CodiceSchedaAssistenza.Text = "INT" Then
            LabelMenuTitolo.ForeColor = g_ColoreInterventi
        Else
            LabelMenuTitolo.ForeColor = Color.FromArgb(240, 240, 240)
        End If

    End Sub

#End Region

#Region "Aggiornamento griglia"
    ''' <summary>
    ''' The grid is rebuilt from scratch on every call: columns are removed, the query is rebuilt
    ''' from the current filters, and new columns are created and bound. Existing selection and
    ''' scroll position are lost, so callers restore them afterwards.
    ''' </summary>
    Public Sub AggiornaGriglia()

        'Nascondo la griglia
        Griglia.Visible = False

        'Svuoto la griglia
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        Griglia.CurrentCell = Nothing
        ' Removing all columns also drops the columns added by the previous call, so the inserts
        ' at fixed positions 0 to 10 below always start from an empty grid.
        Griglia.ColumnCount = 0
        Call Griglia.Refresh()

        Dim stringaSQL As String
        Dim dataadapter As OleDb.OleDbDataAdapter
        Dim datasetGriglia As DataSet

        'Definisco lo stile generale
        Griglia.AutoGenerateColumns = False

        'Definisco le colonne
        Dim DataGridViewTextBoxIndice As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnCodice As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnTipo As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnNum As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnData As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnDataIntervento As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnRagioneSociale As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnTotaleImponibile As New DataGridViewTextBoxColumn
        Dim DataGridViewTextBoxColumnTotaleIva As New DataGridViewTextBoxColumn
        ' The query left-joins each sheet to its rows and groups by sheet, so a sheet with many
        ' rows still gives one grid line. First() takes one value per group for each field.
        ' Filters on the row table apply before grouping, so a sheet is kept if any of its rows
        ' matches. A sheet with no rows still appears when no article filter is set.
        Dim DataGridViewTextBoxColumnTotale As New DataGridViewTextBoxColumn

        'Costruisco la stringa SQL da inviare
        stringaSQL = "Select " &
            "First(TabellaSchedaAssistenza.Indice) as Indice, " &
            "First(TabellaSchedaAssistenza.CodiceSchedaAssistenza) as CodiceSchedaAssistenza, " &
            "First(TabellaSchedaAssistenza.TipoSchedaAssistenza) as TipoSchedaAssistenza, " &
            "First(TabellaSchedaAssistenza.NumeroSchedaAssistenza) as NumeroSchedaAssistenza, " &
            "First(TabellaSchedaAssistenza.DataSchedaAssistenza) as DataSchedaAssistenza, " &
            "First(TabellaSchedaAssistenza.DataInterventoRiparazione) as DataInterventoRiparazione, " &
            "First(TabellaSchedaAssistenza.RagioneSociale) as RagioneSociale, " &
            "First(TabellaSchedaAssistenza.StatoIntervento) as StatoIntervento, " &
            "First(TabellaSchedaAssistenza.DicituraAvanzamentoRiparazione) as DicituraAvanzamentoRiparazione, " &
            "First(TabellaRigheSchedaAssistenza.Codice) as Codice, " &
            "First(TabellaRigheSchedaAssistenza.Descrizione255) as Descrizione, " &
            "First(TabellaSchedaAssistenza.TotaleImponibile) as TotaleImponibile, " &
            "First(TabellaSchedaAssistenza.TotaleIva) as TotaleIva, " &
            "First(TabellaSchedaAssistenza.TotaleDocumento) as TotaleDocumento " &
            "From TabellaSchedaAssistenza LEFT JOIN TabellaRigheSchedaAssistenza ON TabellaSchedaAssistenza.Indice = TabellaRigheSchedaAssistenza.IndiceSchedaAssistenza " &
            "WHERE TabellaSchedaAssistenza.CodiceSchedaAssistenza = '" & Replace(CodiceSchedaAssistenza.Text, "'", "''") & "' "

        'Aggiungo le clausole
        If CodiceAnagrafica.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.CodiceAnagrafica = '" & FunzioniGenerali.ConvertiInStringa(CodiceAnagrafica.Text) & "' "

        ' These three blocks cover both bounds, only a start date or only an end date. When
        ' neither text passes IsDateCris, the document date is not filtered. The typed text goes
        ' into datevalue as it stands.
        If FunzioniGenerali.IsDateCris(Dal.Text) And FunzioniGenerali.IsDateCris(Al.Text) Then
            stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DataSchedaAssistenza >= datevalue( '" & Dal.Text & "') " &
                                      " and TabellaSchedaAssistenza.DataSchedaAssistenza <= datevalue( '" & Al.Text & "') "
        End If
        If FunzioniGenerali.IsDateCris(Dal.Text) And Not FunzioniGenerali.IsDateCris(Al.Text) Then
            stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DataSchedaAssistenza >= datevalue( '" & Dal.Text & "') "
        End If
        If Not FunzioniGenerali.IsDateCris(Dal.Text) And FunzioniGenerali.IsDateCris(Al.Text) Then
            stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DataSchedaAssistenza <= datevalue( '" & Al.Text & "') "
        End If

        ' Intervention dates are added only for "INT", which matches the date group being disabled
        ' for repairs.
        If CodiceSchedaAssistenza.Text = "INT" Then
            If FunzioniGenerali.IsDateCris(DalIntervento.Text) And FunzioniGenerali.IsDateCris(AlIntervento.Text) Then
                stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DataInterventoRiparazione >= datevalue( '" & DalIntervento.Text & "') " &
                                          " and TabellaSchedaAssistenza.DataInterventoRiparazione <= datevalue( '" & AlIntervento.Text & "') "
            End If
            If FunzioniGenerali.IsDateCris(DalIntervento.Text) And Not FunzioniGenerali.IsDateCris(AlIntervento.Text) Then
                stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DataInterventoRiparazione >= datevalue( '" & DalIntervento.Text & "') "
            End If
            If Not FunzioniGenerali.IsDateCris(DalIntervento.Text) And FunzioniGenerali.IsDateCris(AlIntervento.Text) Then
                stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DataInterventoRiparazione <= datevalue( '" & AlIntervento.Text & "') "
            End If
        End If

        ' Val returns 0 for empty or non-numeric text, so 0 means "no number filter", and sheet
        ' number 0 cannot be searched. Text such as "12abc" gives Val = 12.
        If Val(NumeroDocumento.Text) <> 0 Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.NumeroSchedaAssistenza = " & Val(NumeroDocumento.Text) & " "
        ' The article and destination fields use a LIKE match with wildcards on both sides, so any
        ' substring of the stored value matches.
        If CodiceArticolo.Text <> "" Then stringaSQL = stringaSQL & " and TabellaRigheSchedaAssistenza.Codice like '%" & FunzioniGenerali.ConvertiInStringa(CodiceArticolo.Text) & "%'"
        If DescrizioneArticolo.Text <> "" Then stringaSQL = stringaSQL & " and TabellaRigheSchedaAssistenza.Descrizione255 like '%" & FunzioniGenerali.ConvertiInStringa(DescrizioneArticolo.Text) & "%'"
        If CodiceDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.CodiceDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(CodiceDestinazione.Text) & "%' "
        If RagioneSocialeDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.RagioneSocialeDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(RagioneSocialeDestinazione.Text) & "%' "
        If IndirizzoDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.IndirizzoDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(IndirizzoDestinazione.Text) & "%' "
        If CapDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.CapDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(CapDestinazione.Text) & "%' "
        If ComuneDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.ComuneDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(ComuneDestinazione.Text) & "%' "
        If ProvinciaDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.ProvinciaDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(ProvinciaDestinazione.Text) & "%' "
        If StatoDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.StatoDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(StatoDestinazione.Text) & "%' "
        If TelefonoDestinazione.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.TelefonoDestinazione like '%" & FunzioniGenerali.ConvertiInStringa(TelefonoDestinazione.Text) & "%' "

        ' The person in charge must match exactly, unlike the substring fields above.
        If Incaricato.Text <> "" Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.Incaricato = '" & FunzioniGenerali.ConvertiInStringa(Incaricato.Text) & "'"
        ' If both boxes are checked, the two conditions exclude each other and the grid comes back
        ' empty.
        If SoloFatturati.Checked = True Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.Fatturato = 1"
        If SoloNonFatturati.Checked = True Then stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.Fatturato = 0"
        ' The state filter is compared with StatoIntervento for interventions and with
        ' DicituraAvanzamentoRiparazione for repairs. This matches the column chosen for the Stato
        ' grid column below.
        If Stato.Text <> "" Then
            If CodiceSchedaAssistenza.Text = "INT" Then
                stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.StatoIntervento = '" & Replace(Stato.Text, "'", "''") & "' "
            Else
                stringaSQL = stringaSQL & " and TabellaSchedaAssistenza.DicituraAvanzamentoRiparazione = '" & Replace(Stato.Text, "'", "''") & "' "
            End If
        End If

        ' Date and number are in GROUP BY so that ORDER BY can use them. The newest sheets come
        ' first, and within a day the higher number comes first.
        stringaSQL = stringaSQL & " GROUP BY TabellaSchedaAssistenza.Indice, TabellaSchedaAssistenza.DataSchedaAssistenza, TabellaSchedaAssistenza.NumeroSchedaAssistenza ORDER BY TabellaSchedaAssistenza.DataSchedaAssistenza DESC, TabellaSchedaAssistenza.NumeroSchedaAssistenza DESC "

        'Carico il datagrid
        If g_ArchivioinCloud = True Then
            ' For a cloud archive, the query text is passed through TraduciQueryPerSQL before it
            ' runs.
            stringaSQL = FunzioniGenerali.TraduciQueryPerSQL(stringaSQL)
        End If
        ' If the query or the binding fails, the message is shown and the code after the block
        ' still runs on whatever columns were added before the error, possibly none.
        Try
            datasetGriglia = New DataSet
            dataadapter = New OleDb.OleDbDataAdapter(stringaSQL, ConnessioneDB)
            ' The DataSet table name given here is the one read back when the grid is bound.
            dataadapter.Fill(datasetGriglia, "TabellaSchedaAssistenza")

            DataGridViewTextBoxIndice.DataPropertyName = "Indice"
            DataGridViewTextBoxIndice.HeaderText = "Indice"
            DataGridViewTextBoxIndice.Name = "Indice"

            DataGridViewTextBoxColumnCodice.DataPropertyName = "CodiceSchedaAssistenza"
            DataGridViewTextBoxColumnCodice.HeaderText = "Codice"
            DataGridViewTextBoxColumnCodice.Name = "CodiceSchedaAssistenza"
            DataGridViewTextBoxColumnCodice.Width = 80

            DataGridViewTextBoxColumnTipo.DataPropertyName = "TipoSchedaAssistenza"
            DataGridViewTextBoxColumnTipo.HeaderText = "Tipo"
            DataGridViewTextBoxColumnTipo.Name = "TipoSchedaAssistenza"
            ' Shaded columns reuse the background colour of the Indice text box.
            DataGridViewTextBoxColumnTipo.DefaultCellStyle.BackColor = Indice.BackColor
            DataGridViewTextBoxColumnTipo.Width = 160

            DataGridViewTextBoxColumnNum.DataPropertyName = "NumeroSchedaAssistenza"
            DataGridViewTextBoxColumnNum.HeaderText = "N°"
            DataGridViewTextBoxColumnNum.Name = "NumeroSchedaAssistenza"
            DataGridViewTextBoxColumnNum.DefaultCellStyle.BackColor = Indice.BackColor
            DataGridViewTextBoxColumnNum.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewTextBoxColumnNum.Width = 50

            DataGridViewTextBoxColumnData.DataPropertyName = "DataSchedaAssistenza"
            DataGridViewTextBoxColumnData.HeaderText = "Data"
            DataGridViewTextBoxColumnData.Name = "DataSchedaAssistenza"
            DataGridViewTextBoxColumnData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewTextBoxColumnData.DefaultCellStyle.BackColor = Indice.BackColor
            DataGridViewTextBoxColumnData.Width = 80

            DataGridViewTextBoxColumnDataIntervento.DataPropertyName = "DataInterventoRiparazione"
            DataGridViewTextBoxColumnDataIntervento.HeaderText = "Data Int."
            DataGridViewTextBoxColumnDataIntervento.Name = "DataInterventoRiparazione"
            DataGridViewTextBoxColumnDataIntervento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridViewTextBoxColumnDataIntervento.DefaultCellStyle.BackColor = Indice.BackColor
            DataGridViewTextBoxColumnDataIntervento.Width = 100

            DataGridViewTextBoxColumnRagioneSociale.DataPropertyName = "RagioneSociale"
            DataGridViewTextBoxColumnRagioneSociale.HeaderText = "Ragione Sociale"
            DataGridViewTextBoxColumnRagioneSociale.Name = "RagioneSociale"
            DataGridViewTextBoxColumnRagioneSociale.Width = 100
            ' In Fill mode, Ragione Sociale takes the width left over by the fixed-width columns.
            DataGridViewTextBoxColumnRagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            DataGridViewTextBoxColumnTotaleImponibile.DataPropertyName = "TotaleImponibile"
            DataGridViewTextBoxColumnTotaleImponibile.HeaderText = "Imponibile"
            DataGridViewTextBoxColumnTotaleImponibile.Name = "TotaleImponibile"
            DataGridViewTextBoxColumnTotaleImponibile.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The money columns share the global currency format string.
            DataGridViewTextBoxColumnTotaleImponibile.DefaultCellStyle.Format = g_FormatoValuta
            DataGridViewTextBoxColumnTotaleImponibile.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            DataGridViewTextBoxColumnTotaleImponibile.Width = 100

            DataGridViewTextBoxColumnTotaleIva.DataPropertyName = "TotaleIva"
            DataGridViewTextBoxColumnTotaleIva.HeaderText = "Iva"
            DataGridViewTextBoxColumnTotaleIva.Name = "TotaleIva"
            DataGridViewTextBoxColumnTotaleIva.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewTextBoxColumnTotaleIva.DefaultCellStyle.Format = g_FormatoValuta
            DataGridViewTextBoxColumnTotaleIva.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            DataGridViewTextBoxColumnTotaleIva.Width = 80

            DataGridViewTextBoxColumnTotale.DataPropertyName = "TotaleDocumento"
            DataGridViewTextBoxColumnTotale.HeaderText = "Totale"
            DataGridViewTextBoxColumnTotale.Name = "TotaleDocumento"
            DataGridViewTextBoxColumnTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridViewTextBoxColumnTotale.DefaultCellStyle.Format = g_FormatoValuta
            DataGridViewTextBoxColumnTotale.DefaultCellStyle.BackColor = Indice.BackColor
            DataGridViewTextBoxColumnTotale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            DataGridViewTextBoxColumnTotale.Width = 100

            ' The state column's data property and name follow the sheet code, like the state
            ' filter above.
            Dim DataGridViewTextBoxColumnStato As New DataGridViewTextBoxColumn

            'Setto la colonna dello stato
            If CodiceSchedaAssistenza.Text = "INT" Then
                DataGridViewTextBoxColumnStato.DataPropertyName = "StatoIntervento"
                DataGridViewTextBoxColumnStato.HeaderText = "Stato"
                DataGridViewTextBoxColumnStato.Name = "StatoIntervento"
            Else
                DataGridViewTextBoxColumnStato.DataPropertyName = "DicituraAvanzamentoRiparazione"
                DataGridViewTextBoxColumnStato.HeaderText = "Stato"
                DataGridViewTextBoxColumnStato.Name = "DicituraAvanzamentoRiparazione"
            End If

            DataGridViewTextBoxColumnStato.DefaultCellStyle.BackColor = Color.WhiteSmoke
            DataGridViewTextBoxColumnStato.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            DataGridViewTextBoxColumnStato.Width = 120

            ' The insert order fixes column positions: position 0 is Indice, which the Activated
            ' handler reads from Cells(0), and positions 0 to 2 are hidden below.
            Griglia.Columns.Insert(0, DataGridViewTextBoxIndice)
            Griglia.Columns.Insert(1, DataGridViewTextBoxColumnCodice)
            Griglia.Columns.Insert(2, DataGridViewTextBoxColumnTipo)
            Griglia.Columns.Insert(3, DataGridViewTextBoxColumnNum)
            Griglia.Columns.Insert(4, DataGridViewTextBoxColumnData)
            Griglia.Columns.Insert(5, DataGridViewTextBoxColumnDataIntervento)
            Griglia.Columns.Insert(6, DataGridViewTextBoxColumnRagioneSociale)
            Griglia.Columns.Insert(7, DataGridViewTextBoxColumnTotaleImponibile)
            Griglia.Columns.Insert(8, DataGridViewTextBoxColumnTotaleIva)
            Griglia.Columns.Insert(9, DataGridViewTextBoxColumnTotale)
            Griglia.Columns.Insert(10, DataGridViewTextBoxColumnStato)

            ' Binding to the table's DefaultView shows the rows in the order the query returned
            ' them.
            Griglia.DataSource = datasetGriglia.Tables("TabellaSchedaAssistenza").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try

        'Nascondo le colonne Indice, Codice e Tipo
        If Griglia.ColumnCount > 2 Then
            Griglia.Columns(0).Visible = False
            Griglia.Columns(1).Visible = False
            Griglia.Columns(2).Visible = False
        End If

        ' Header sorting is turned off so the rows keep the query's date and number order.
        For I = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        'Imposto la colorazione del menu principale
        Call ColoraLabelTitolo()

        'Mostro la griglia
        Griglia.Visible = True

        ' The default first-row selection is cleared. The Activated handler then selects the
        ' stored row, if there is one.
        Griglia.ClearSelection()

    End Sub
#End Region

End Class
