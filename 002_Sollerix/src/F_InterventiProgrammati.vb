' Shows the scheduled interventions generated from programming records, and lets the user filter
' them, change their state, delete them, export them to a tab-delimited text file and print them.
' The visible grid is filled by AggiornaGrigliaInterventi, which rebuilds its columns, runs the
' filtered query and then reloads the hidden GrigliaInterventiTMP with every intervention, newest
' first. AggiornaInterventi reloads the hidden GrigliaProgrammazioniTMP and walks it row by row;
' for each programming record it compares against GrigliaInterventiTMP to decide whether to create
' the next occurrence or to recreate the latest one. When the cloud archive is on, write
' statements are collected in QueryDaInviarePerCloud and executed as one batch. Both hidden grids
' must be loaded before AggiornaSituazioneInterventiProgrammati reads them, because it addresses
' their cells by fixed index.
Imports System.IO
Imports System.Data.OleDb

''' <summary>
''' Every routine here addresses GrigliaInterventi cells by fixed position: 0 is Indice, 2 is
''' CodiceAnagrafica, 18 is the editable Stato combo, 19 is the delete image and 21 is the modified
''' flag. Reordering the inserts in DimensionaGrigliaInterventi therefore shifts the meaning of
''' every reader.
''' </summary>
Public Class F_InterventiProgrammati

    ''' <summary>
    ''' Guard against a stray click. GrigliaInterventi_Click sets it to True after the delete button
    ''' is used, so a following Click that has no MouseDown before it only clears the selection.
    ''' GrigliaInterventi_MouseDown sets it back to False on the next real press.
    ''' </summary>
    Private NoGrigliaClick As Boolean
    ''' <summary>
    ''' Reset to empty at the start of AggiornaInterventi and SalvaModifiche, but only in cloud
    ''' mode. Each statement is appended with a trailing ";", and the whole string is run by a
    ''' single ExecuteNonQuery.
    ''' </summary>
    Private QueryDaInviarePerCloud As String 'I comandi di aggiornamento vengono accumulati e inviati tutti insieme

    ''' <summary>
    ''' Stores the current size and window state so that the Shown handler can restore them from
    ''' ResizeForm.ini the next time the form opens.
    ''' </summary>
    Private Sub F_InterventiProgrammati_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    End Sub
    ''' <summary>
    ''' Reads the saved layout from ResizeForm.ini in the shared folder. "No" under Full restores
    ''' the width and height and centres the form. "Si" maximizes it. A missing file or any other
    ''' value leaves the designer size. Example: with a working area 1080 high and a saved height of
    ''' 600, Top = 540 - 300 = 240.
    ''' </summary>
    Private Sub F_InterventiProgrammati_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Imposta Dimensione Form
        If File.Exists(DichiarazioniGenerali.g_CartellaCondivisa + "\ResizeForm.ini") Then
            ' Each LeggiSuIni call reads the file again, so Full is read twice when its value is
            ' not "No".
            If LeggiSuIni(DichiarazioniGenerali.g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(DichiarazioniGenerali.g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(DichiarazioniGenerali.g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Uses integer division "\", so an odd difference is truncated toward zero instead
                ' of raising a fractional value.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(DichiarazioniGenerali.g_CartellaCondivisa + "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If

    End Sub
    ''' <summary>
    ''' Public flag. When it is True, the next activation regenerates the interventions and reloads
    ''' the grid, then clears itself so the work runs once per request.
    ''' </summary>
    Public AggiornaGrigliaInterventiInActivated As Boolean
    ''' <summary>
    ''' Also called by hand from NuovaProgrammazione_Click after the programming dialog closes. It
    ''' does nothing unless the flag above has been set.
    ''' </summary>
    Private Sub F_InterventiProgrammati_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        If AggiornaGrigliaInterventiInActivated = True Then
            Call AggiornaInterventi()
            Call AggiornaGrigliaInterventi()
            AggiornaGrigliaInterventiInActivated = False
        End If

    End Sub
    ''' <summary>
    ''' Setup order matters here: the combos and the Stato default of "Da Fissare" must be in place
    ''' before AggiornaGrigliaInterventi builds its WHERE clause from them.
    ''' </summary>
    Private Sub F_InterventiProgrammati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim I As Integer

        If DichiarazioniGenerali.g_IconaFormImposta = True Then
            Me.Icon = DichiarazioniGenerali.g_IconaForm
        End If

        Me.Text = "Sollerix    -    Interventi Programmati"

        ' Appends the database name to the title for the two local database kinds; the remote kind
        ' adds nothing.
        Select Case DichiarazioniGenerali.g_TipoDatabaseUtilizzato

            Case "Access"

                Me.Text = Me.Text + "    -    Azienda: " + Chr(34) + Path.GetFileNameWithoutExtension(DichiarazioniGenerali.g_DBNome) + Chr(34)

            Case "SQLServerLocale"

                Me.Text = Me.Text + "    -    Azienda: " + Chr(34) + DichiarazioniGenerali.g_NomeDatabaseSQLLocale + Chr(34)

            Case "SQLServerRemoto"

        End Select


        GrigliaInterventi.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaInterventi.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaInterventi.DefaultCellStyle.ForeColor = Color.Black

        GrigliaInterventiTMP.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaInterventiTMP.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaInterventiTMP.DefaultCellStyle.ForeColor = Color.Black

        GrigliaProgrammazioniTMP.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaProgrammazioniTMP.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaProgrammazioniTMP.DefaultCellStyle.ForeColor = Color.Black

        'Carica Lista Anno
        Anno.Items.Add("")
        For I = -1 To 5
            Anno.Items.Add(Year(Now) - I)
        Next

        'DescrizioneIntervento
        Call CaricaComboDescrizioneInterventoProgrammato()

        'RagioneSocialeRic
        Call CaricaComboRagioneSocialeRic()

        ' Default filter: only interventions still to be fixed are shown on first load and after
        ' ResetCampi.
        Stato.Text = "Da Fissare"

        ' Runs last, so the grid query sees the filter defaults set above.
        AggiornaGrigliaInterventi()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Regenerates future interventions from the programming records. It reloads
    ''' GrigliaProgrammazioniTMP, but it reuses GrigliaInterventiTMP exactly as the last
    ''' AggiornaGrigliaInterventi left it. Callers then call AggiornaGrigliaInterventi so that both
    ''' grids reflect the new rows.
    ''' </summary>
    Public Sub AggiornaInterventi()
        Dim ComandoOleDb As New OleDbCommand
        Dim I As Integer


        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Effettua le operazioni di aggiornamento
        Call AggiornaGrigliaProgrammazioniTMP()

        ' Only cloud mode accumulates statements. In the other mode
        ' AggiornaSituazioneInterventiProgrammati executes each statement immediately.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then QueryDaInviarePerCloud = ""

        'Aggiorna la situazione degli interventi
        If GrigliaProgrammazioniTMP.RowCount > 0 Then
            ' One call per programming row, passing its row index in the hidden grid.
            For I = 0 To GrigliaProgrammazioniTMP.RowCount - 1
                Call AggiornaSituazioneInterventiProgrammati(I)
            Next
        End If

        ' Sends the collected DELETE/INSERT batch only when at least one statement was appended.
        ' The DELETE for a row precedes its INSERT in the string, so the recreate order is kept.
        If DichiarazioniGenerali.g_ArchivioinCloud = True And QueryDaInviarePerCloud <> "" Then
            'Invia al database il comando di modifica
            ComandoOleDb.CommandText = QueryDaInviarePerCloud
            ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
            ComandoOleDb.ExecuteNonQuery()
            ComandoOleDb.Dispose()

        End If

        ' Restores the cursor set to WaitCursor at the start of the method.
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Rebuilds all 22 columns from scratch on every refresh, which also removes every existing
    ''' row. The insert order further down fixes the cell indices used everywhere else in the form.
    ''' </summary>
    Public Sub DimensionaGrigliaInterventi()
        Dim ColumnaCampoIndice1, ColumnaCampoIndice2, ColumnaCampoVuoto, ColumnaCampoRagSoc, ColumnaCampoRagSocDes, ColumnaCampoIndirizzoDes As DataGridViewTextBoxColumn
        Dim ColumnaCampoCapDes, ColumnaCampoComuneDes, ColumnaCampoProvDes, ColumnaCampoStatoDes, ColumnaCampoTelefonoDes As DataGridViewTextBoxColumn
        Dim ColumnaCampoZonaDes, ColumnaCampoCo, ColumnaCampoDesIntervProgr, ColumnaCampoIndice4, ColumnaCampoMese As DataGridViewTextBoxColumn
        Dim ColumnaCampoAnno, ColumnaCampoDataCompleta As DataGridViewTextBoxColumn
        Dim ColonnaCampoStato As DataGridViewComboBoxColumn
        Dim ColumnaCampoBottone As DataGridViewImageColumn
        Dim ColumnaCampoIndice As DataGridViewTextBoxColumn
        Dim ColumnaCampoRecordModificato As DataGridViewTextBoxColumn


        ' Hidden while the columns are dropped and recreated, so the intermediate empty states are
        ' not painted.
        GrigliaInterventi.Visible = False
        GrigliaInterventi.DataSource = Nothing

        'Pulizia Griglia
        GrigliaInterventi.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        GrigliaInterventi.CurrentCell = Nothing
        ' Setting ColumnCount to 0 removes all columns, and with them all rows.
        GrigliaInterventi.ColumnCount = 0
        GrigliaInterventi.Refresh()

        'DimensionaLa griglia con headers
        ColumnaCampoIndice1 = New DataGridViewTextBoxColumn
        ColumnaCampoIndice1.HeaderText = "Indice"
        ColumnaCampoIndice1.ReadOnly = True

        ColumnaCampoIndice2 = New DataGridViewTextBoxColumn
        ColumnaCampoIndice2.HeaderText = "IndiceAnagrafica"
        ColumnaCampoIndice2.ReadOnly = True

        ColumnaCampoVuoto = New DataGridViewTextBoxColumn
        ColumnaCampoVuoto.HeaderText = ""
        ColumnaCampoVuoto.Width = 50
        ColumnaCampoVuoto.ReadOnly = True

        ColumnaCampoRagSoc = New DataGridViewTextBoxColumn
        ColumnaCampoRagSoc.HeaderText = "Ragione Sociale"
        ColumnaCampoRagSoc.Width = 150
        ColumnaCampoRagSoc.ReadOnly = True

        ColumnaCampoRagSocDes = New DataGridViewTextBoxColumn
        ColumnaCampoRagSocDes.HeaderText = "Destinazione"
        ColumnaCampoRagSocDes.Width = 100
        ColumnaCampoRagSocDes.ReadOnly = True

        ColumnaCampoIndirizzoDes = New DataGridViewTextBoxColumn
        ColumnaCampoIndirizzoDes.HeaderText = "Indirizzo"
        ColumnaCampoIndirizzoDes.Width = 300
        ColumnaCampoIndirizzoDes.ReadOnly = True

        ColumnaCampoCapDes = New DataGridViewTextBoxColumn
        ColumnaCampoCapDes.HeaderText = "Cap"
        ColumnaCampoCapDes.Width = 60
        ColumnaCampoCapDes.ReadOnly = True

        ColumnaCampoComuneDes = New DataGridViewTextBoxColumn
        ColumnaCampoComuneDes.HeaderText = "Comune"
        ColumnaCampoComuneDes.Width = 150
        ColumnaCampoComuneDes.ReadOnly = True

        ColumnaCampoProvDes = New DataGridViewTextBoxColumn
        ColumnaCampoProvDes.HeaderText = "Provincia"
        ColumnaCampoProvDes.Width = 40
        ColumnaCampoProvDes.ReadOnly = True

        ColumnaCampoStatoDes = New DataGridViewTextBoxColumn
        ColumnaCampoStatoDes.HeaderText = "Stato"
        ColumnaCampoStatoDes.Width = 100
        ColumnaCampoStatoDes.ReadOnly = True

        ColumnaCampoTelefonoDes = New DataGridViewTextBoxColumn
        ColumnaCampoTelefonoDes.HeaderText = "Telefono"
        ColumnaCampoTelefonoDes.Width = 100
        ColumnaCampoTelefonoDes.ReadOnly = True

        ColumnaCampoZonaDes = New DataGridViewTextBoxColumn
        ColumnaCampoZonaDes.HeaderText = "Zona"
        ColumnaCampoZonaDes.Width = 100
        ColumnaCampoZonaDes.ReadOnly = True

        ColumnaCampoCo = New DataGridViewTextBoxColumn
        ColumnaCampoCo.HeaderText = "c/o"
        ' The c/o column takes whatever width the fixed-width columns leave.
        ColumnaCampoCo.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ColumnaCampoCo.ReadOnly = True

        ColumnaCampoDesIntervProgr = New DataGridViewTextBoxColumn
        ColumnaCampoDesIntervProgr.HeaderText = "Descrizione"
        ColumnaCampoDesIntervProgr.Width = 200
        ColumnaCampoDesIntervProgr.ReadOnly = True

        ColumnaCampoIndice4 = New DataGridViewTextBoxColumn
        ColumnaCampoIndice4.HeaderText = "IndiceAssociatoProgrammazione"
        ColumnaCampoIndice4.Width = 100
        ColumnaCampoIndice4.ReadOnly = True

        ColumnaCampoMese = New DataGridViewTextBoxColumn
        ColumnaCampoMese.HeaderText = "Mese"
        ColumnaCampoMese.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColumnaCampoMese.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColumnaCampoMese.Width = 80
        ColumnaCampoMese.ReadOnly = True

        ColumnaCampoAnno = New DataGridViewTextBoxColumn
        ColumnaCampoAnno.HeaderText = "Anno"
        ColumnaCampoAnno.Width = 50
        ColumnaCampoAnno.ReadOnly = True

        ColumnaCampoDataCompleta = New DataGridViewTextBoxColumn
        ColumnaCampoDataCompleta.HeaderText = "Data"
        ' The only column given a Name; the others are reached by index.
        ColumnaCampoDataCompleta.Name = "DataCompleta"
        ColumnaCampoDataCompleta.ReadOnly = True

        ' Editable state column. Values loaded from Stato are shown through this two-item list,
        ' and the text chosen here is what SalvaModifiche writes back.
        ColonnaCampoStato = New DataGridViewComboBoxColumn
        ColonnaCampoStato.HeaderText = "Stato"
        ColonnaCampoStato.Width = 100
        ColonnaCampoStato.DropDownWidth = 100
        ColonnaCampoStato.MaxDropDownItems = 3
        ColonnaCampoStato.FlatStyle = FlatStyle.Flat
        ColonnaCampoStato.Items.Add("Da Fissare")
        ColonnaCampoStato.Items.Add("Fissato")
        ' Together with RecordModificato, this is the only column that is not read-only, so only
        ' these two can start a cell edit and fire CellBeginEdit.
        ColonnaCampoStato.ReadOnly = False
        ColonnaCampoStato.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)

        ' Image column used as a delete button. A click on column 19 is handled in
        ' GrigliaInterventi_Click and calls CancellaInterventoProgrammato.
        ColumnaCampoBottone = New DataGridViewImageColumn
        ColumnaCampoBottone.Image = PulsantePerImmagine.Image
        ColumnaCampoBottone.DataPropertyName = ""

        ColumnaCampoBottone.HeaderText = ""
        ColumnaCampoBottone.Name = ""
        ColumnaCampoBottone.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnaCampoBottone.Width = 30

        ColumnaCampoIndice = New DataGridViewTextBoxColumn
        ColumnaCampoIndice.HeaderText = "IndiceDestinazione"
        ColumnaCampoIndice.ReadOnly = True

        ' Modified flag: CellBeginEdit sets it to "1", and SalvaModifiche updates only the rows
        ' where it is not empty.
        ColumnaCampoRecordModificato = New DataGridViewTextBoxColumn
        ColumnaCampoRecordModificato.HeaderText = "RecordModificato"
        ColumnaCampoRecordModificato.ReadOnly = False

        ' Insert positions 0 to 21 define the indices read by AggiornaGrigliaInterventi, the mouse
        ' and click handlers, SalvaModifiche, the export and PreparaStampa.
        GrigliaInterventi.Columns.Insert(0, ColumnaCampoIndice1)
        GrigliaInterventi.Columns.Insert(1, ColumnaCampoIndice2)
        GrigliaInterventi.Columns.Insert(2, ColumnaCampoVuoto)
        GrigliaInterventi.Columns.Insert(3, ColumnaCampoRagSoc)
        GrigliaInterventi.Columns.Insert(4, ColumnaCampoRagSocDes)
        GrigliaInterventi.Columns.Insert(5, ColumnaCampoIndirizzoDes)
        GrigliaInterventi.Columns.Insert(6, ColumnaCampoCapDes)
        GrigliaInterventi.Columns.Insert(7, ColumnaCampoComuneDes)
        GrigliaInterventi.Columns.Insert(8, ColumnaCampoProvDes)
        GrigliaInterventi.Columns.Insert(9, ColumnaCampoStatoDes)
        GrigliaInterventi.Columns.Insert(10, ColumnaCampoTelefonoDes)
        GrigliaInterventi.Columns.Insert(11, ColumnaCampoZonaDes)
        GrigliaInterventi.Columns.Insert(12, ColumnaCampoCo)
        GrigliaInterventi.Columns.Insert(13, ColumnaCampoDesIntervProgr)
        GrigliaInterventi.Columns.Insert(14, ColumnaCampoIndice4)
        GrigliaInterventi.Columns.Insert(15, ColumnaCampoMese)
        GrigliaInterventi.Columns.Insert(16, ColumnaCampoAnno)
        GrigliaInterventi.Columns.Insert(17, ColumnaCampoDataCompleta)
        GrigliaInterventi.Columns.Insert(18, ColonnaCampoStato)
        GrigliaInterventi.Columns.Insert(19, ColumnaCampoBottone)
        GrigliaInterventi.Columns.Insert(20, ColumnaCampoIndice)
        GrigliaInterventi.Columns.Insert(21, ColumnaCampoRecordModificato)

        'non visibili
        GrigliaInterventi.Columns(0).Visible = False
        ' After these lines the visible columns are 2, 3, 12, 13, 15, 16, 18 and 19. The export
        ' writes every visible column except the image, so each exported line has seven fields.
        GrigliaInterventi.Columns(1).Visible = False
        GrigliaInterventi.Columns(4).Visible = False
        GrigliaInterventi.Columns(5).Visible = False
        GrigliaInterventi.Columns(6).Visible = False
        GrigliaInterventi.Columns(7).Visible = False
        GrigliaInterventi.Columns(8).Visible = False
        GrigliaInterventi.Columns(9).Visible = False
        GrigliaInterventi.Columns(10).Visible = False
        GrigliaInterventi.Columns(11).Visible = False
        GrigliaInterventi.Columns(14).Visible = False
        GrigliaInterventi.Columns(17).Visible = False
        GrigliaInterventi.Columns(20).Visible = False
        GrigliaInterventi.Columns(21).Visible = False

        Dim riga As Integer
        ' riga actually walks the columns. Turning off header sorting keeps the rows in the
        ' query's DataCompleta order.
        For riga = 0 To GrigliaInterventi.ColumnCount - 1
            GrigliaInterventi.Columns(riga).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Shown again only once every column is in place.
        GrigliaInterventi.Visible = True

        'Deseleziona tutto
        GrigliaInterventi.ClearSelection()
    End Sub
    ''' <summary>
    ''' Reloads the visible grid by building the WHERE clause from the filter controls. Example:
    ''' Stato "Tutti", IndiceRagioneSociale "12" and Anno empty give "... Where Indice &gt; 0 and
    ''' IndiceAnagrafica = 12 ORDER BY DataCompleta". At the end it also reloads
    ''' GrigliaInterventiTMP.
    ''' </summary>
    Public Sub AggiornaGrigliaInterventi()
        Dim ComandoOleDb As New OleDbCommand
        Dim VarDataReader As OleDbDataReader

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'Dimensiona Griglia
        Call DimensionaGrigliaInterventi()

        'Carica Database
        g_Comando = " Select * from TabellaInterventiProgrammati Where Indice > 0 "

        ' "Tutti" is the only value that drops the state condition. Any other text, including an
        ' empty one, is matched literally.
        If Stato.Text <> "Tutti" Then
            g_Comando = g_Comando + " and Stato = " + "'" + ConvertiInStringa(Stato.Text) + "'"
        End If


        ' Val returns 0 for empty or non-numeric text, so those cases add no company filter.
        If Val(IndiceRagioneSociale.Text) <> 0 Then
            g_Comando = g_Comando + " and IndiceAnagrafica = " & Val(IndiceRagioneSociale.Text) & ""
        End If

        If DescrizioneIntervento.Text <> "" Then
            g_Comando = g_Comando + " and DescrizioneInterventoProgrammato = " + "'" + ConvertiInStringa(DescrizioneIntervento.Text) + "'"
        End If

        ' Mese is matched as text, exactly as written in the combo.
        If Mese.Text <> "" Then
            g_Comando = g_Comando + " and Mese = " + "'" + Mese.Text + "'"
        End If

        ' Val("") is 0, so the blank first Anno entry means no year filter.
        If Val(Anno.Text) <> 0 Then
            g_Comando = g_Comando + " and Anno = " & Val(Anno.Text) & ""
        End If

        g_Comando = g_Comando + " ORDER BY DataCompleta "

        ComandoOleDb.CommandText = g_Comando
        ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
        ' The reader stays open until Close below; the rows are copied into the grid one at a time
        ' while it is open.
        VarDataReader = ComandoOleDb.ExecuteReader

        ' RowCount - 1 addresses the row just added by Rows.Add. Cell 19 keeps the column's image
        ' and cell 21 starts empty, meaning unmodified.
        If VarDataReader.HasRows = True Then
            While VarDataReader.Read
                GrigliaInterventi.Rows.Add()
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(0).Value = VarDataReader.Item("Indice")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(1).Value = VarDataReader.Item("IndiceAnagrafica")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(2).Value = VarDataReader.Item("CodiceAnagrafica")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(3).Value = VarDataReader.Item("RagioneSociale")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(4).Value = VarDataReader.Item("RagioneSocialeDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(5).Value = VarDataReader.Item("IndirizzoDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(6).Value = VarDataReader.Item("CapDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(7).Value = VarDataReader.Item("ComuneDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(8).Value = VarDataReader.Item("ProvinciaDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(9).Value = VarDataReader.Item("StatoDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(10).Value = VarDataReader.Item("TelefonoDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(11).Value = VarDataReader.Item("ZonaDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(12).Value = VarDataReader.Item("DescrizioneDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(13).Value = VarDataReader.Item("DescrizioneInterventoProgrammato")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(14).Value = VarDataReader.Item("IndiceAssociatoProgrammazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(15).Value = VarDataReader.Item("Mese")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(16).Value = VarDataReader.Item("Anno")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(17).Value = VarDataReader.Item("DataCompleta")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(18).Value = VarDataReader.Item("Stato")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(20).Value = VarDataReader.Item("IndiceDestinazione")
                GrigliaInterventi.Rows(GrigliaInterventi.RowCount - 1).Cells(21).Value = ""
            End While
        End If
        ' Closed before AggiornaGrigliaInterventiTMP queries through the same connection.
        VarDataReader.Close()

        'aggiornagrigliainterventitmp
        Call AggiornaGrigliaInterventiTMP()

        ' All modified flags were discarded with the old rows, so saving is disabled until the
        ' next edit.
        SalvaModifiche.Enabled = False

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Leaves no row selected, so a click is needed before IndiceIntervento is set.
        GrigliaInterventi.ClearSelection()

    End Sub
    ''' <summary>
    ''' Loads every programming record, ordered by Indice, into the hidden grid. Its 17 bound
    ''' columns are read by position in AggiornaSituazioneInterventiProgrammati: 0 is Indice, 1 to
    ''' 14 are copied into the new intervention, 12 is Mese and 16 is Cadenza.
    ''' </summary>
    Public Sub AggiornaGrigliaProgrammazioniTMP()

        'Pulizia Griglia
        GrigliaProgrammazioniTMP.DataSource = Nothing
        GrigliaProgrammazioniTMP.RowCount = 1
        GrigliaProgrammazioniTMP.ColumnCount = 0
        GrigliaProgrammazioniTMP.Refresh()
        ' Without this, binding the DataSource would add a column for every table field and push
        ' the expected positions out of place.
        GrigliaProgrammazioniTMP.AutoGenerateColumns = False

        'Preleva dati di TabellaProgrammazioneInterventi
        Dim Query As String = "Select * From TabellaProgrammazioneInterventi WHERE Indice > 0 ORDER BY Indice"

        ' In cloud mode the query text is passed through TraduciQueryPerSQL before it is executed.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then 'SQL
            Query = FunzioniGenerali.TraduciQueryPerSQL(Query)
        End If

        ' On any error a message is shown and the grid is left with no columns or data, so the row
        ' loop in AggiornaInterventi has nothing to process.
        Try
            'Assegna Sorgente Dati alla griglia
            Dim CampoIndice As DataGridViewTextBoxColumn
            Dim CampoIndiceAnagrafica As DataGridViewTextBoxColumn
            Dim CampoCodiceAnagrafica As DataGridViewTextBoxColumn
            Dim CampoRagioneSociale As DataGridViewTextBoxColumn
            Dim CampoRagioneSocialeDestinazione As DataGridViewTextBoxColumn
            Dim CampoIndirizzoDestinazione As DataGridViewTextBoxColumn
            Dim CampoCapDestinazione As DataGridViewTextBoxColumn
            Dim CampoComuneDestinazione As DataGridViewTextBoxColumn
            Dim CampoProvinciaDestinazione As DataGridViewTextBoxColumn
            Dim CampoStatoDestinazione As DataGridViewTextBoxColumn
            Dim CampoTelefonoDestinazione As DataGridViewTextBoxColumn
            Dim CampoZonaDestinazione As DataGridViewTextBoxColumn
            Dim CampoMese As DataGridViewTextBoxColumn
            Dim CampoDescrizioneInterventoProgrammato As DataGridViewTextBoxColumn
            Dim CampoDescrizioneDestinazione As DataGridViewTextBoxColumn
            Dim CampoIndiceDestinazione As DataGridViewTextBoxColumn
            Dim CampoCadenza As DataGridViewTextBoxColumn

            Dim Dati As New DataSet

            Dim Adattatore As New OleDbDataAdapter(Query, DichiarazioniGenerali.ConnessioneDB)
            ' The DataSet table is filled before the columns are created; binding happens only
            ' after the columns are inserted.
            Adattatore.Fill(Dati, "TabellaProgrammazioneInterventi")

            CampoIndice = New DataGridViewTextBoxColumn
            CampoIndice.DataPropertyName = "Indice"
            CampoIndice.HeaderText = "Indice"
            CampoIndice.Name = "Indice"

            CampoIndiceAnagrafica = New DataGridViewTextBoxColumn
            CampoIndiceAnagrafica.DataPropertyName = "IndiceAnagrafica"
            CampoIndiceAnagrafica.HeaderText = "IndiceAnagrafica"
            CampoIndiceAnagrafica.Name = "IndiceAnagrafica"

            CampoCodiceAnagrafica = New DataGridViewTextBoxColumn
            CampoCodiceAnagrafica.DataPropertyName = "CodiceAnagrafica"
            CampoCodiceAnagrafica.HeaderText = "CodiceAnagrafica"
            CampoCodiceAnagrafica.Name = "CodiceAnagrafica"

            CampoRagioneSociale = New DataGridViewTextBoxColumn
            CampoRagioneSociale.DataPropertyName = "RagioneSociale"
            CampoRagioneSociale.HeaderText = "RagioneSociale"
            CampoRagioneSociale.Name = "RagioneSociale"

            CampoRagioneSocialeDestinazione = New DataGridViewTextBoxColumn
            CampoRagioneSocialeDestinazione.DataPropertyName = "RagioneSocialeDestinazione"
            CampoRagioneSocialeDestinazione.HeaderText = "RagioneSocialeDestinazione"
            CampoRagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"

            CampoIndirizzoDestinazione = New DataGridViewTextBoxColumn
            CampoIndirizzoDestinazione.DataPropertyName = "IndirizzoDestinazione"
            CampoIndirizzoDestinazione.HeaderText = "IndirizzoDestinazione"
            CampoIndirizzoDestinazione.Name = "IndirizzoDestinazione"

            CampoCapDestinazione = New DataGridViewTextBoxColumn
            CampoCapDestinazione.DataPropertyName = "CapDestinazione"
            CampoCapDestinazione.HeaderText = "CapDestinazione"
            CampoCapDestinazione.Name = "CapDestinazione"

            CampoComuneDestinazione = New DataGridViewTextBoxColumn
            CampoComuneDestinazione.DataPropertyName = "ComuneDestinazione"
            CampoComuneDestinazione.HeaderText = "ComuneDestinazione"
            CampoComuneDestinazione.Name = "ComuneDestinazione"

            CampoProvinciaDestinazione = New DataGridViewTextBoxColumn
            CampoProvinciaDestinazione.DataPropertyName = "ProvinciaDestinazione"
            CampoProvinciaDestinazione.HeaderText = "ProvinciaDestinazione"
            CampoProvinciaDestinazione.Name = "ProvinciaDestinazione"

            CampoStatoDestinazione = New DataGridViewTextBoxColumn
            CampoStatoDestinazione.DataPropertyName = "StatoDestinazione"
            CampoStatoDestinazione.HeaderText = "StatoDestinazione"
            CampoStatoDestinazione.Name = "StatoDestinazione"

            CampoTelefonoDestinazione = New DataGridViewTextBoxColumn
            CampoTelefonoDestinazione.DataPropertyName = "TelefonoDestinazione"
            CampoTelefonoDestinazione.HeaderText = "TelefonoDestinazione"
            CampoTelefonoDestinazione.Name = "TelefonoDestinazione"

            CampoZonaDestinazione = New DataGridViewTextBoxColumn
            CampoZonaDestinazione.DataPropertyName = "ZonaDestinazione"
            CampoZonaDestinazione.HeaderText = "ZonaDestinazione"
            CampoZonaDestinazione.Name = "ZonaDestinazione"

            CampoMese = New DataGridViewTextBoxColumn
            CampoMese.DataPropertyName = "Mese"
            CampoMese.HeaderText = "Mese"
            CampoMese.Name = "Mese"

            CampoDescrizioneInterventoProgrammato = New DataGridViewTextBoxColumn
            CampoDescrizioneInterventoProgrammato.DataPropertyName = "DescrizioneInterventoProgrammato"
            CampoDescrizioneInterventoProgrammato.HeaderText = "DescrizioneInterventoProgrammato"
            CampoDescrizioneInterventoProgrammato.Name = "DescrizioneInterventoProgrammato"

            CampoDescrizioneDestinazione = New DataGridViewTextBoxColumn
            CampoDescrizioneDestinazione.DataPropertyName = "DescrizioneDestinazione"
            CampoDescrizioneDestinazione.HeaderText = "DescrizioneDestinazione"
            CampoDescrizioneDestinazione.Name = "DescrizioneDestinazione"

            CampoIndiceDestinazione = New DataGridViewTextBoxColumn
            CampoIndiceDestinazione.DataPropertyName = "IndiceDestinazione"
            CampoIndiceDestinazione.HeaderText = "IndiceDestinazione"
            CampoIndiceDestinazione.Name = "IndiceDestinazione"

            CampoCadenza = New DataGridViewTextBoxColumn
            CampoCadenza.DataPropertyName = "Cadenza"
            CampoCadenza.HeaderText = "Cadenza"
            CampoCadenza.Name = "Cadenza"

            ' Positions are fixed by these inserts. DataPropertyName binds by field name, so the
            ' order of the table's fields does not matter.
            GrigliaProgrammazioniTMP.Columns.Insert(0, CampoIndice)
            GrigliaProgrammazioniTMP.Columns.Insert(1, CampoIndiceAnagrafica)
            GrigliaProgrammazioniTMP.Columns.Insert(2, CampoCodiceAnagrafica)
            GrigliaProgrammazioniTMP.Columns.Insert(3, CampoRagioneSociale)
            GrigliaProgrammazioniTMP.Columns.Insert(4, CampoRagioneSocialeDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(5, CampoIndirizzoDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(6, CampoCapDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(7, CampoComuneDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(8, CampoProvinciaDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(9, CampoStatoDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(10, CampoTelefonoDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(11, CampoZonaDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(12, CampoMese)
            GrigliaProgrammazioniTMP.Columns.Insert(13, CampoDescrizioneInterventoProgrammato)
            GrigliaProgrammazioniTMP.Columns.Insert(14, CampoDescrizioneDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(15, CampoIndiceDestinazione)
            GrigliaProgrammazioniTMP.Columns.Insert(16, CampoCadenza)

            ' Binds through the DefaultView, which keeps the query's Indice order.
            GrigliaProgrammazioniTMP.DataSource = Dati.Tables("TabellaProgrammazioneInterventi").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Loads every intervention, ignoring the visible filters, into four columns: 0 is Indice, 1 is
    ''' IndiceAssociatoProgrammazione, 2 is Anno and 3 is Stato. The DESC order on DataCompleta
    ''' makes the first row matching a programming record its latest occurrence.
    ''' </summary>
    Public Sub AggiornaGrigliaInterventiTMP()

        'Pulizia Griglia
        GrigliaInterventiTMP.DataSource = Nothing
        GrigliaInterventiTMP.RowCount = 1
        GrigliaInterventiTMP.ColumnCount = 0
        GrigliaInterventiTMP.Refresh()
        GrigliaInterventiTMP.AutoGenerateColumns = False

        'Preleva Situazione Interventi
        Dim Query As String = "Select * From TabellaInterventiProgrammati WHERE Indice > 0 ORDER BY DataCompleta DESC"

        ' Same cloud translation as for the programming grid.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then 'SQL
            Query = FunzioniGenerali.TraduciQueryPerSQL(Query)
        End If

        Try
            'Assegna Sorgente Dati alla griglia
            Dim CampoIndice As DataGridViewTextBoxColumn
            Dim CampoIndiceAssociatoProgrammazione As DataGridViewTextBoxColumn
            Dim CampoAnno As DataGridViewTextBoxColumn
            Dim CampoStato As DataGridViewTextBoxColumn

            Dim Dati As New DataSet

            Dim Adattatore As New OleDbDataAdapter(Query, DichiarazioniGenerali.ConnessioneDB)
            Adattatore.Fill(Dati, "TabellaInterventiProgrammati")

            CampoIndice = New DataGridViewTextBoxColumn
            CampoIndice.DataPropertyName = "Indice"
            CampoIndice.HeaderText = "Indice"
            CampoIndice.Name = "Indice"

            CampoIndiceAssociatoProgrammazione = New DataGridViewTextBoxColumn
            CampoIndiceAssociatoProgrammazione.DataPropertyName = "IndiceAssociatoProgrammazione"
            CampoIndiceAssociatoProgrammazione.HeaderText = "IndiceAssociatoProgrammazione"
            CampoIndiceAssociatoProgrammazione.Name = "IndiceAssociatoProgrammazione"

            CampoAnno = New DataGridViewTextBoxColumn
            CampoAnno.DataPropertyName = "Anno"
            CampoAnno.HeaderText = "Anno"
            CampoAnno.Name = "Anno"

            CampoStato = New DataGridViewTextBoxColumn
            CampoStato.DataPropertyName = "Stato"
            CampoStato.HeaderText = "Stato"
            CampoStato.Name = "Stato"

            GrigliaInterventiTMP.Columns.Insert(0, CampoIndice)
            GrigliaInterventiTMP.Columns.Insert(1, CampoIndiceAssociatoProgrammazione)
            GrigliaInterventiTMP.Columns.Insert(2, CampoAnno)
            GrigliaInterventiTMP.Columns.Insert(3, CampoStato)

            ' On a failed fill the catch below leaves this grid empty, so every programming record
            ' then takes the "no intervention found" path.
            GrigliaInterventiTMP.DataSource = Dati.Tables("TabellaInterventiProgrammati").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Decides the next occurrence for the programming record at NumeroRigaTMP. Titolo always ends
    ''' as "Crea" or "Ricrea", so each call writes exactly one INSERT. A second run therefore finds
    ''' the newly inserted "Da Fissare" row as the latest one and recreates it, instead of adding
    ''' another year.
    ''' </summary>
    Public Sub AggiornaSituazioneInterventiProgrammati(ByVal NumeroRigaTMP As Long)

        Dim ComandoOleDb As New OleDbCommand
        Dim Var As Long
        Dim Titolo As String = ""
        Dim I As Integer

        'Verifica se la Programmazione non contiene Interventi
        If GrigliaProgrammazioniTMP.RowCount = 0 Then Exit Sub

        ' Stops at the first match, which the DESC order on DataCompleta makes the most recent
        ' intervention of this programming record.
        For I = 0 To GrigliaInterventiTMP.RowCount - 1
            ' Links an intervention to its programming record by comparing
            ' IndiceAssociatoProgrammazione with the record's Indice, both passed through Val.
            If Val(GrigliaInterventiTMP.Rows(I).Cells(1).FormattedValue) = Val(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(0).FormattedValue) Then
                ' Only the exact text "Fissato" counts as fixed. Any other state, including "Da
                ' Fissare" or an empty one, goes to the recreate branch.
                If GrigliaInterventiTMP.Rows(I).Cells(3).FormattedValue = "Fissato" Then 'Intervento Fissato

                    ' Cadenza gives the step in years. Example: a fixed intervention in year Y
                    ' with "Biennale" yields Var = Y + 2; an unknown or empty cadence steps by 1,
                    ' like "Annuale".
                    Select Case GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(16).FormattedValue
                        Case "Annuale"
                            Var = Val(GrigliaInterventiTMP.Rows(I).Cells(2).FormattedValue) + 1
                        Case "Biennale"
                            Var = Val(GrigliaInterventiTMP.Rows(I).Cells(2).FormattedValue) + 2
                        Case "Triennale"
                            Var = Val(GrigliaInterventiTMP.Rows(I).Cells(2).FormattedValue) + 3
                        Case Else
                            Var = Val(GrigliaInterventiTMP.Rows(I).Cells(2).FormattedValue) + 1
                    End Select
                    Titolo = "Crea"
                Else
                    ' Keeps the same year: the unfixed intervention is deleted and inserted again
                    ' with fresh data from the programming record.
                    Var = Val(GrigliaInterventiTMP.Rows(I).Cells(2).FormattedValue)
                    Titolo = "Ricrea"
                End If
                Exit For
            End If
        Next

        ' No intervention exists yet for this programming record, so the first occurrence is
        ' placed by its month.
        If Titolo = "" Then
            ' Strictly earlier. Example: now month 3 with programmed month 5 gives this year;
            ' programmed month 3 or earlier gives next year.
            If Now.Date.Month < ConvertiMeseInNumero(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(12).FormattedValue) Then 'anno in corso
                Var = Now.Date.Year
            Else
                Var = Now.Date.Year + 1 'anno successivo
            End If
            Titolo = "Crea"
        End If

        ' Ricrea only: the stale unfixed intervention is removed before its replacement is
        ' inserted.
        If Titolo = "Ricrea" Then
            '1) Cancella Interventi Associati Nuovamente da Creare
            g_Comando = "DELETE From TabellaInterventiProgrammati WHERE Indice =  " & Val(GrigliaInterventiTMP.Rows(I).Cells(0).FormattedValue) & " "

            If DichiarazioniGenerali.g_ArchivioinCloud = True Then 'SQL
                ' In cloud mode the statement is queued for AggiornaInterventi to send. The INSERT
                ' below is queued after it, so the batch keeps the delete-then-insert order.
                QueryDaInviarePerCloud += g_Comando + ";"
            Else
                'Access
                ComandoOleDb.CommandText = g_Comando
                ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
                ComandoOleDb.ExecuteNonQuery()
                ComandoOleDb.Dispose()
            End If
        End If

        ' True in every path, since Titolo has been set to one of these two values above.
        If Titolo = "Crea" Or Titolo = "Ricrea" Then
            '2) Crea Nuovamente Gli Interventi Associati

            g_Comando = "INSERT INTO TabellaInterventiProgrammati (IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, RagioneSocialeDestinazione, IndirizzoDestinazione, CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, ZonaDestinazione, Mese, DescrizioneInterventoProgrammato, DescrizioneDestinazione, IndiceAssociatoProgrammazione, Anno, DataCompleta, Stato)"
            ' The values follow the column list: cells 1 to 14 of the programming row fill
            ' IndiceAnagrafica through DescrizioneDestinazione, cell 0 becomes
            ' IndiceAssociatoProgrammazione, and Var becomes Anno.
            g_Comando = g_Comando + "VALUES ("
            g_Comando = g_Comando + "" & Val(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(1).FormattedValue) & ","
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(2).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(3).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(4).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(5).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(6).FormattedValue) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(7).FormattedValue) + "', "
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(8).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(9).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(10).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(11).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(12).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(13).FormattedValue) + "',"
            g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(14).FormattedValue) + "', "
            g_Comando = g_Comando + "" & Val(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(0).FormattedValue) & ", "
            g_Comando = g_Comando + "" & Var & ","
            ' DataCompleta is the first day of the programmed month in year Var. Example: month 5
            ' and year Y give "01/5/Y", parsed by DateValue under the current culture and written
            ' back with CStr. This date is what both grids sort on.
            g_Comando = g_Comando + "'" + CStr(DateValue("01/" & ConvertiMeseInNumero(GrigliaProgrammazioniTMP.Rows(NumeroRigaTMP).Cells(12).FormattedValue) & "/" & Var)) + "',"
            ' Every generated intervention starts as "Da Fissare"; only the user changes it to
            ' "Fissato" through SalvaModifiche.
            g_Comando = g_Comando + "'Da Fissare'"
            g_Comando = g_Comando + ")"

            If DichiarazioniGenerali.g_ArchivioinCloud = True Then 'SQL
                QueryDaInviarePerCloud += g_Comando + ";"
            Else
                'Access
                ComandoOleDb.CommandText = g_Comando
                ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
                ComandoOleDb.ExecuteNonQuery()
                ComandoOleDb.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills two index-aligned lists: RagioneSociale holds the names and IndiceRagioneSociale holds
    ''' the matching IndiceAnagrafica at the same position. Each list starts with a blank entry, and
    ''' a row is added to both or to neither.
    ''' </summary>
    Public Sub CaricaComboRagioneSocialeRic()
        Dim ComandoOleDb As New OleDbCommand
        Dim VarDataReader As OleDbDataReader
        Dim Testo As String

        ' The typed text is saved before Items.Clear and put back afterwards, so the current
        ' filter survives a reload.
        Testo = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = Testo

        Testo = IndiceRagioneSociale.Text
        IndiceRagioneSociale.Text = ""
        IndiceRagioneSociale.Items.Clear()
        IndiceRagioneSociale.Text = Testo

        ' The blank entry at index 0 in both lists keeps the two lists' indices aligned.
        RagioneSociale.Items.Add("")
        IndiceRagioneSociale.Items.Add("")

        'Carica le aziende presenti negli interventi programmati
        g_Comando = " select First(IndiceAnagrafica) as IndiceAnagrafica, First(RagioneSociale) as RagioneSociale from TabellaInterventiProgrammati  where Indice > 0 GROUP BY IndiceAnagrafica,RagioneSociale ORDER by RagioneSociale "

        ' In cloud mode the query is translated before it is executed.
        If g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If

        ComandoOleDb.CommandText = g_Comando
        ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
        VarDataReader = ComandoOleDb.ExecuteReader
        If VarDataReader.HasRows = True Then
            While VarDataReader.Read
                ' Rows with a null name are skipped in both lists, which keeps their positions
                ' matched.
                If IsDBNull(VarDataReader.Item("RagioneSociale")) = False Then
                    RagioneSociale.Items.Add(VarDataReader.Item("RagioneSociale"))
                    IndiceRagioneSociale.Items.Add(VarDataReader.Item("IndiceAnagrafica"))
                End If
            End While
        End If
        VarDataReader.Close()
    End Sub
    ''' <summary>
    ''' Clears the selected intervention index, so CancellaInterventoProgrammato refuses to run
    ''' until a row is clicked again.
    ''' </summary>
    Public Sub PulisciCampi()
        IndiceIntervento.Text = ""
    End Sub
    ''' <summary>
    ''' Loads the description filter from TabellaDatiCombo, using the key of the programming form's
    ''' description list and ordering by NumeroRiga. On Error Resume Next lets a failing query leave
    ''' the combo with only its blank entry.
    ''' </summary>
    Public Sub CaricaComboDescrizioneInterventoProgrammato()
        On Error Resume Next

        Dim ComandoOleDb As New OleDbCommand
        DescrizioneIntervento.Text = ""
        DescrizioneIntervento.Items.Clear()
        DescrizioneIntervento.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = " + "'" + "F_ProgrammazioneInterventi_DescrizioneInterventoProgrammato" + "'" + " ORDER BY NumeroRiga"
        ComandoOleDb.CommandText = g_Comando
        ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB

        Dim VarDataReader As OleDbDataReader = ComandoOleDb.ExecuteReader

        If VarDataReader.HasRows = True Then
            While VarDataReader.Read
                ' Empty descriptions are not offered as filter values.
                If VarDataReader.Item("Descrizione") <> "" Then
                    DescrizioneIntervento.Items.Add(VarDataReader.Item("Descrizione"))
                End If

            End While
        End If

        VarDataReader.Close()

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Started at the end of the export; on its tick it empties the progress bar and stops itself.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub
    ''' <summary>
    ''' Any edit in an editable cell enables saving and marks the current row through its flag cell.
    ''' The flag is set only when a row is selected and the columns exist.
    ''' </summary>
    Private Sub GrigliaInterventi_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GrigliaInterventi.CellBeginEdit

        SalvaModifiche.Enabled = True

        If GrigliaInterventi.SelectedRows.Count = 0 Or GrigliaInterventi.ColumnCount <= 1 Then Exit Sub

        GrigliaInterventi.Rows(GrigliaInterventi.CurrentRow.Index).Cells(21).Value = "1" 'Modificato

    End Sub
    ''' <summary>
    ''' Undoes the hand cursor set in CellMouseMove when the pointer leaves a cell.
    ''' </summary>
    Private Sub GrigliaInterventi_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaInterventi.CellMouseLeave
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Columns 18 (state combo) and 19 (delete image) are the clickable ones, so they show the hand
    ''' cursor.
    ''' </summary>
    Private Sub GrigliaInterventi_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaInterventi.CellMouseMove
        If e.ColumnIndex = 18 Or e.ColumnIndex = 19 Then
            Me.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Key code 27 is Escape. It drops the selection and the selected intervention index.
    ''' </summary>
    Private Sub GrigliaInterventi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaInterventi.KeyPress
        Dim CodiceTasto As Short = Asc(e.KeyChar)

        'Esci
        If CodiceTasto = 27 Then
            IndiceIntervento.Text = ""
            GrigliaInterventi.ClearSelection()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' A real mouse press re-arms the click handler after the delete guard.
    ''' </summary>
    Private Sub GrigliaInterventi_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaInterventi.MouseDown
        NoGrigliaClick = False
    End Sub
    ''' <summary>
    ''' Stores the clicked row's Indice in IndiceIntervento. A click on column 19 then deletes that
    ''' row, passing its CodiceAnagrafica for the log. On Error Resume Next covers clicks with no
    ''' current row.
    ''' </summary>
    Private Sub GrigliaInterventi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaInterventi.Click

        On Error Resume Next

        IndiceIntervento.Text = ""

        ' Clears the index first, so a click with no selection leaves nothing to delete.
        If GrigliaInterventi.SelectedRows.Count = 0 Or GrigliaInterventi.ColumnCount <= 1 Then Exit Sub

        On Error Resume Next

        'blocca erroneo click
        If NoGrigliaClick = True Then
            ' A Click that arrives after a delete and without a new MouseDown is ignored.
            GrigliaInterventi.ClearSelection()
            Exit Sub
        End If
        ' Read before the column check, because CancellaInterventoProgrammato takes the index from
        ' IndiceIntervento, not from its argument.
        IndiceIntervento.Text = GrigliaInterventi.Rows(GrigliaInterventi.CurrentRow.Index).Cells(0).FormattedValue
        NoGrigliaClick = False

        ' X of CurrentCellAddress is the column index of the current cell.
        Dim CurCell As Point = GrigliaInterventi.CurrentCellAddress
        Select Case CurCell.X
            Case 19 'Cancella
                ' The grid is reloaded inside the call. Setting the guard afterwards blocks a
                ' Click raised with no mouse press from acting on a row of the reloaded grid.
                Call CancellaInterventoProgrammato(GrigliaInterventi.Rows(GrigliaInterventi.CurrentRow.Index).Cells(2).FormattedValue)
                'blocca erroneo click
                NoGrigliaClick = True

        End Select

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Deletes one intervention immediately, without batching, even in cloud mode. It needs a
    ''' non-zero IndiceIntervento and a Yes to the confirmation. It logs the deletion unless logging
    ''' is disabled, then reloads the grid and clears the selection.
    ''' </summary>
    Public Sub CancellaInterventoProgrammato(ByVal CodiceAnagrafica As String)
        Dim ComandoOleDb As New OleDbCommand

        ' Val of empty text is 0, so this also catches the case where no row has been clicked.
        If Val(IndiceIntervento.Text) = 0 Then
            MsgBox("Attenzione selezionare l'intervento da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare la programmazione selezionata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        'Scrive il comando di cancellazione
        g_Comando = "DELETE from TabellaInterventiProgrammati where Indice = " & Val(IndiceIntervento.Text)

        ' A single statement, so it is translated and sent on its own.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            g_Comando = FunzioniGenerali.TraduciQueryPerSQL(g_Comando)
        End If

        ComandoOleDb.CommandText = g_Comando
        ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
        ComandoOleDb.ExecuteNonQuery()
        ComandoOleDb.Dispose()

        ' The log entry names the CodiceAnagrafica passed in, not the Indice that was deleted.
        If DichiarazioniGenerali.g_DisabilitaLogOperazioni = False Then
            ScriviLog(DichiarazioniGenerali.g_Utente, My.Computer.Name, System.DateTime.Now, "Cancellazione intervento programmato (Cod. Anagrafica: " + CodiceAnagrafica + ")", False)
        End If

        ' Reload first, then clear IndiceIntervento, so nothing points at the deleted row.
        AggiornaGrigliaInterventi()
        PulisciCampi()
    End Sub
    ''' <summary>
    ''' Copies the matching IndiceAnagrafica from the parallel list. With SelectedIndex -1 the
    ''' lookup fails, the error is skipped and the index text stays as it was.
    ''' </summary>
    Private Sub RagioneSocialeRic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        On Error Resume Next
        IndiceRagioneSociale.Text = IndiceRagioneSociale.Items(RagioneSociale.SelectedIndex)
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Regenerates the interventions, reloads the grid, then reloads the company list because the
    ''' new rows may bring in companies that were not listed before.
    ''' </summary>
    Private Sub AggiornaSituazioneInterventi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaSituazioneInterventi.Click
        Call AggiornaInterventi()
        AggiornaGrigliaInterventi()
        CaricaComboRagioneSocialeRic()

        MsgBox("Situazione interventi aggiornata con successo!", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Disposing the default instance first makes ShowDialog open a fresh copy of the programming
    ''' form.
    ''' </summary>
    Private Sub NuovaProgrammazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Programmazioni.Click
        On Error Resume Next

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        F_ProgrammazioneInterventi.Dispose()
        F_ProgrammazioneInterventi.ShowDialog()
        F_InterventiProgrammati_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        ' Runs after the dialog has closed; it affects the instance the next ShowDialog will use.
        F_ProgrammazioneInterventi.WindowState = FormWindowState.Normal

        Me.Cursor = System.Windows.Forms.Cursors.Default

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Writes the edited state of every flagged row. In cloud mode the updates are collected and
    ''' sent in one batch. The grid is then reloaded, which clears every flag. Marking an
    ''' intervention "Fissato" does not create its next occurrence; that happens only when the
    ''' interventions are updated.
    ''' </summary>
    Private Sub SalvaModifiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaModifiche.Click
        Dim I As Integer
        Dim ComandoOleDb As New OleDbCommand

        If DichiarazioniGenerali.g_ArchivioinCloud = True Then QueryDaInviarePerCloud = ""

        'Effettua gli Aggiornamenti
        For I = 0 To GrigliaInterventi.RowCount - 1
            ' Only rows whose flag cell was set by CellBeginEdit are written.
            If GrigliaInterventi.Rows(I).Cells(21).FormattedValue <> "" Then 'modificato
                'Esegue Comando
                g_Comando = "UPDATE TabellaInterventiProgrammati SET "
                ' GetEditedFormattedValue reads the value still held in an open editor, so a combo
                ' change that has not been committed is saved too.
                g_Comando = g_Comando + "Stato = '" + ConvertiInStringa(GrigliaInterventi.Rows(I).Cells(18).GetEditedFormattedValue(I, DataGridViewDataErrorContexts.Display)) + "' "
                g_Comando = g_Comando + "WHERE Indice = " & Val(GrigliaInterventi.Rows(I).Cells(0).FormattedValue)

                If DichiarazioniGenerali.g_ArchivioinCloud = True Then
                    QueryDaInviarePerCloud += g_Comando + ";"
                Else
                    ComandoOleDb.CommandText = g_Comando
                    ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
                    ComandoOleDb.ExecuteNonQuery()
                    ComandoOleDb.Dispose()
                End If
            End If
        Next

        ' The batch is sent only when at least one row was flagged.
        If DichiarazioniGenerali.g_ArchivioinCloud = True And QueryDaInviarePerCloud <> "" Then
            'Invia al database il comando di modifica
            ComandoOleDb.CommandText = QueryDaInviarePerCloud
            ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
            ComandoOleDb.ExecuteNonQuery()
            ComandoOleDb.Dispose()
        End If

        'Aggiorna la Situazione della Griglia Interventi
        AggiornaGrigliaInterventi()

        ' Reminds the user that a row set to "Fissato" gets its next occurrence only after the
        ' update button runs AggiornaInterventi.
        MsgBox("Modifiche salvate con successo!" + vbCrLf + "(Cliccare su " + Chr(34) + "Aggiorna Interventi" + Chr(34) + " per aggiornare la situazione degli interventi programmati)", MsgBoxStyle.Information)
        SalvaModifiche.Enabled = False
    End Sub
    ''' <summary>
    ''' Applies the current filter values by rebuilding the grid.
    ''' </summary>
    Private Sub Cerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cerca.Click
        AggiornaGrigliaInterventi()
    End Sub
    ''' <summary>
    ''' Exports the visible grid as tab-delimited text, one line per row, skipping hidden and image
    ''' columns. Error 57 (file in use) aborts the export. Any other error shows one warning and
    ''' resumes at the next statement; TestoErrore then suppresses further warnings and the final
    ''' success message.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        Dim Var As String = ""
        Dim I, J As Integer
        Dim RigaDaEsportare, Delimitatore As String
        Dim Provenienza As String
        Dim TestoErrore As Boolean

        On Error GoTo ControllaErrore

        'Controllo versione DEMO
        If g_Attivato = False Then
            ' Without activation the export is refused and the licence dialog is shown instead.
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' An empty grid produces no file.
        If GrigliaInterventi.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Chr(9) is the tab character.
        Delimitatore = Chr(9)
        ' One progress step per grid row.
        ProgressBarMenu.Maximum = GrigliaInterventi.RowCount
        ProgressBarMenu.Value = 0

        'Preleva Dal Selezionaifile il percorso di salvataggio
        Me.SaveFileDialog1.Filter = "File di Testo|*.txt"
        Me.SaveFileDialog1.FileName = ""
        Me.SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        Me.SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        'Salva File
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Provenienza = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()
        ' CreateText overwrites any existing file at the chosen path.
        Dim objWriter As StreamWriter = File.CreateText(Provenienza)

        For I = 0 To GrigliaInterventi.RowCount - 1

            RigaDaEsportare = ""
            Var = ""

            ' Only columns 2, 3, 12, 13, 15, 16 and 18 pass the visibility and image test, so each
            ' line has seven fields.
            For J = 0 To GrigliaInterventi.ColumnCount - 1

                'Esporta solo le colonne visibili che non contengono immagini
                If GrigliaInterventi.Columns(J).Visible = True And GrigliaInterventi.Rows(I).Cells(J).FormattedValueType.Name <> "Image" Then

                    'Formatta Variabile
                    If GrigliaInterventi.Rows(I).Cells(J).FormattedValueType.Name = "Boolean" Then
                        ' Boolean cells are written as 1 or 0.
                        If GrigliaInterventi.Rows(I).Cells(J).FormattedValue = "True" Then
                            Var = "1"
                        Else
                            Var = "0"
                        End If
                    Else
                        ' Other values are trimmed and passed through
                        ' PulisciStringaPerEsportazioniInTXT before being joined.
                        Var = PulisciStringaPerEsportazioniInTXT(Trim(GrigliaInterventi.Rows(I).Cells(J).FormattedValue))
                    End If

                    'Crea Rigatemp
                    If RigaDaEsportare = "" Then RigaDaEsportare = Var Else RigaDaEsportare = RigaDaEsportare & Delimitatore & Var
                End If
            Next

            objWriter.WriteLine(RigaDaEsportare)

            'Avanza la progressBar
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' Lets the form repaint the progress bar during the loop.
            Application.DoEvents()
        Next

        objWriter.Close()
        If DichiarazioniGenerali.g_DisabilitaLogOperazioni = False Then
            ScriviLog(DichiarazioniGenerali.g_Utente, My.Computer.Name, System.DateTime.Now, "Esportazione interventi programmati", False)
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
        If TestoErrore = False Then MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        ' The timer later resets the progress bar, leaving it full until then.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub

' Reached through On Error GoTo for any runtime error in the export.
ControllaErrore:
        ' Error 57 ends the export at once; the writer is not closed on this path.
        If Err.Number = 57 Then 'il file è in uso
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If TestoErrore = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        TestoErrore = True
        ' Resume Next continues with the statement after the one that failed, so the export goes
        ' on with the remaining cells and rows.
        Resume Next

    End Sub
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click

    End Sub
    ''' <summary>
    ''' The text is placed in g_TestoInformazioni before the dialog is shown.
    ''' </summary>
    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Restores the same filter defaults as Load, then reloads the grid.
    ''' </summary>
    Private Sub ResetCampi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCampi.Click
        IndiceRagioneSociale.Text = ""
        RagioneSociale.Text = ""
        Mese.Text = ""
        Anno.Text = ""
        Stato.Text = "Da Fissare"
        DescrizioneIntervento.Text = ""
        'carica griglie
        Call AggiornaGrigliaInterventi()
    End Sub
    ''' <summary>
    ''' Runs once after Stampa_Click. It shows the preview before closing ConnessioneDBLSollerix,
    ''' then empties the progress bar and stops itself.
    ''' </summary>
    Private Sub TimerStampa_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStampa.Tick
        F_AnteprimaDiStampa.Show()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        DichiarazioniGenerali.ConnessioneDBLSollerix.Close()
        ProgressBarMenu.Value = 0
        TimerStampa.Stop()
        TimerStampa.Enabled = False
    End Sub
    ''' <summary>
    ''' ConnessioneDBLSollerix must be open before PreparaStampa writes to it. TimerStampa shows the
    ''' preview one second later and then closes it.
    ''' </summary>
    Private Sub Stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stampa.Click
        DichiarazioniGenerali.ConnessioneDBLSollerix.Open()
        ' The name of the report to print is placed in g_ReportStampa for the preview.
        DichiarazioniGenerali.g_ReportStampa = "StampaInterventiProgrammati"

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call PreparaStampa()
        ' PreparaStampa has finished its inserts before the timer starts.
        TimerStampa.Start()
    End Sub
    ''' <summary>
    ''' Replaces the contents of TabellaStampa on the print connection with one row per grid row.
    ''' The row holds Ragione Sociale, c/o, the description, and Anno and Mese joined as "Anno -
    ''' Mese". The connection must already be open, as Stampa_Click ensures.
    ''' </summary>
    Public Sub PreparaStampa()
        Dim ComandoOleDb As New OleDbCommand
        Dim ComandoOleDb2 As New OleDbCommand
        Dim I As Integer

        ProgressBarMenu.Maximum = GrigliaInterventi.RowCount
        ProgressBarMenu.Value = 0

        'cancella la situazione precedente
        g_Comando = "DELETE from TabellaStampa "
        ComandoOleDb.CommandText = g_Comando
        ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDBLSollerix
        ComandoOleDb.ExecuteNonQuery()
        ComandoOleDb.Dispose()

        ' Follows the grid's current filter and order, not the whole table.
        If GrigliaInterventi.Rows.Count > 0 Then
            For I = 0 To GrigliaInterventi.RowCount - 1
                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4) "
                g_Comando = g_Comando + "VALUES ("
                g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaInterventi.Rows(I).Cells(3).FormattedValue) + "', "
                g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaInterventi.Rows(I).Cells(12).FormattedValue) + "', "
                g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaInterventi.Rows(I).Cells(13).FormattedValue) + "', "
                ' Anno comes first and Mese second in the fourth field.
                g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaInterventi.Rows(I).Cells(16).FormattedValue) + " - " + ConvertiInStringa(GrigliaInterventi.Rows(I).Cells(15).FormattedValue) + "' "
                g_Comando = g_Comando + ")"

                ComandoOleDb.CommandText = g_Comando
                ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDBLSollerix
                ComandoOleDb.ExecuteNonQuery()
                ComandoOleDb.Dispose()

                'Avanza la progressBar
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' Refresh repaints the bar on each step.
                ProgressBarMenu.Refresh()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Deletes every intervention currently listed, so it follows the active filter. It asks for
    ''' two confirmations. In cloud mode the deletes are collected, translated once and run as one
    ''' command. It then reloads both grids and shows F_MsgBox.
    ''' </summary>
    Private Sub CancellaTuttiGliInterventiProgrammati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaTuttiGliInterventiProgrammati.Click
        Dim ComandoOleDb As New OleDbCommand
        Dim ComandoOleDb2 As New OleDbCommand
        Dim I As Integer
        Dim Query As String = ""

        If MsgBox("Attenzione, questa operazione cancellerà tutti gli interventi programmati visualizzati.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical) = MsgBoxResult.Cancel Then Exit Sub

        If MsgBox("Procedere con la cancellazione?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        ' Reads Indice from column 0 of each listed row.
        For I = 0 To GrigliaInterventi.RowCount - 1

            'Scrive il comando di cancellazione
            g_Comando = "DELETE from TabellaInterventiProgrammati where Indice = " & Val(GrigliaInterventi.Rows(I).Cells(0).FormattedValue)

            If DichiarazioniGenerali.g_ArchivioinCloud = True Then
                Query += g_Comando + ";"
            Else
                ComandoOleDb.CommandText = g_Comando
                ComandoOleDb.Connection = DichiarazioniGenerali.ConnessioneDB
                ComandoOleDb.ExecuteNonQuery()
                ComandoOleDb.Dispose()
            End If
        Next

        ' In the other mode each delete has already been executed inside the loop.
        If DichiarazioniGenerali.g_ArchivioinCloud = True Then
            'Traduci query per sql
            Query = FunzioniGenerali.TraduciQueryPerSQL(Query)

            ComandoOleDb2.CommandText = Query
            ComandoOleDb2.Connection = DichiarazioniGenerali.ConnessioneDB
            ComandoOleDb2.ExecuteNonQuery()
            ComandoOleDb2.Dispose()

        End If

        ' One log entry for the whole deletion.
        If DichiarazioniGenerali.g_DisabilitaLogOperazioni = False Then
            ScriviLog(DichiarazioniGenerali.g_Utente, My.Computer.Name, System.DateTime.Now, "Cancellazione interventi programmati", False)
        End If

        'Aggiorna la Situazione della Griglia Interventi
        AggiornaGrigliaInterventi()
        ' Reloads the hidden programming grid as well as the visible grid.
        AggiornaGrigliaProgrammazioniTMP()

        ' F_MsgBox is shown without waiting for it to close.
        F_MsgBox.Show()
    End Sub
End Class
