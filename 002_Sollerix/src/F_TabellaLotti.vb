' Shows lots joined to their articles in Griglia, filtered by lot number, expiry date, or the
' InScadenza and Scaduti checkboxes, and shows the stock movements of the lot being edited.
' AggiornaGriglia builds the SQL and binds Griglia. Picking a row, through Griglia_Click or
' CercaLotto_Click, copies its columns into the edit fields and calls
' AggiornaGrigliaMovimentiLottiTemp. That method loads TabellaMovimentiArticoli rows for
' NumeroLotto.Text into GrigliaMovimentiLottoTemp, then CompilaGrigliaMovimentiLotto turns them
' into readable rows and a balance. NoGrigliaClick stops Griglia_Click from acting during
' selections the code makes itself, and RicompilaInActivated asks for a movement reload the next
' time the form is activated. Printing opens ConnessioneDBLSollerix, fills TabellaStampa through
' PreparaStampa, and leaves TimerStampa to close that connection.
Imports System.Data.OleDb


Public Class F_TabellaLotti


    ''' <summary>
    ''' When True, Griglia_Click only clears the selection and returns. It is set around the
    ''' selections made in CercaLotto_Click and after a delete from column 6, and it is reset to
    ''' False by Griglia_MouseDown and by Griglia_Click itself.
    ''' </summary>
    Dim NoGrigliaClick As Boolean
    ''' <summary>
    ''' Set to True just before another form is opened from GrigliaMovimentiLotto_Click. The next
    ''' Activated event then reloads the movements for the lot still in NumeroLotto, and clears the
    ''' flag.
    ''' </summary>
    Dim RicompilaInActivated As Boolean

    ''' <summary>
    ''' This is a one-shot refresh: it acts only when RicompilaInActivated was raised, and it does
    ''' nothing on ordinary activations.
    ''' </summary>
    Private Sub F_TabellaLotti_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If RicompilaInActivated Then
            AggiornaGrigliaMovimentiLottiTemp()
            RicompilaInActivated = False
        End If
    End Sub

    Private Sub F_TabellaLotti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Errors raised while closing the print preview are ignored, so they cannot stop this form
        ' from closing.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        On Error GoTo 0
    End Sub


    Private Sub F_TabellaLotti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If g_IconaFormImposta Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Tabella Lotti"
        ' Only the two database types listed here add a company name. Any other value of
        ' g_TipoDatabaseUtilizzato leaves the bare title.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                ' For Access the company name is the database file name without its extension. For
                ' example, a g_DBNome ending in "Demo.mdb" gives Azienda: "Demo".
                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
        End Select

        Me.Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.Griglia.DefaultCellStyle.ForeColor = Color.Black

        Me.GrigliaMovimentiLotto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaMovimentiLotto.DefaultCellStyle.ForeColor = Color.Black

        Me.GrigliaMovimentiLottoTemp.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaMovimentiLottoTemp.DefaultCellStyle.ForeColor = Color.Black

        ' The label shows the same window that the InScadenza filter in AggiornaGriglia uses:
        ' today through today plus 7 days, both ends included.
        Me.Label3.Text = "tra il " & FormatDateTime(Now.Date, DateFormat.ShortDate) & " e il " & DateAdd(DateInterval.Day, 7, DateValue(CStr(Now.Date)))

        ' The first load runs with every search field empty and both checkboxes as designed, so
        ' only the base query conditions apply.
        AggiornaGriglia()

    End Sub


    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        Me.Close()

    End Sub

    Sub PulisciCampi()
        ' Errors are ignored, so a failing step, for example a focus call while the form is not
        ' yet shown, does not stop the remaining resets.
        On Error Resume Next
        IndiceSelezione.Text = ""
        NumeroLotto.Text = ""
        ScadenzaLotto.Text = ""
        Attivo.Checked = True
        Griglia.ClearSelection()
        LabelLotto.Text = ""
        LabelGiacenzaLotto.Text = ""
        ' NumeroLotto has just been emptied, and the movement query requires NumeroLotto <> ''
        ' together with NumeroLotto = '', so it returns no rows and both movement grids end up
        ' empty.
        AggiornaGrigliaMovimentiLottiTemp()
        NumeroLotto.Focus()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rebuilds Griglia from scratch on every call. The columns are removed, recreated in a fixed
    ''' order and bound to a fresh DataSet. AutoGenerateColumns is False, so only the seven columns
    ''' defined here appear.
    ''' </summary>
    Sub AggiornaGriglia()

        Dim Comando As String
        Dim DatiDB As OleDb.OleDbDataAdapter
        Dim Dati As DataSet

        ' The grid stays hidden while it is being rebuilt. It is shown again at the end, or in the
        ' Catch block if the query fails.
        Griglia.Visible = False

        ' The DataSource has to be released first, because RowCount and ColumnCount cannot be set
        ' on a bound DataGridView. Setting ColumnCount to 0 then removes every old column.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        Griglia.AutoGenerateColumns = False

        ' Indice > 0 is a base condition, so each optional filter below can simply append " and
        ' ...". The inner join leaves out any lot whose CodiceArticoloAssociato matches no article
        ' Codice.
        Comando = "Select * From TabellaLotti INNER JOIN TabellaArticoli ON TabellaArticoli.Codice = TabellaLotti.CodiceArticoloAssociato Where TabellaLotti.Indice > 0"

        ' The lot number filter is an exact match on the search text after it passes through
        ' ConvertiInStringa. Blank or space-only text adds no filter.
        If Trim(NumeroLottoRic.Text) <> "" Then Comando = Comando & " and NumeroLotto = '" & ConvertiInStringa(NumeroLottoRic.Text) & "' "

        ' The expiry filter is added only when IsDateCris accepts the text. Any other text is
        ' ignored here, and ScadenzaLottoRic_LostFocus clears it anyway.
        If IsDateCris(ScadenzaLottoRic.Text) Then Comando = Comando & " and ScadenzaLotto = datevalue( '" & ScadenzaLottoRic.Text & "') "

        ' The dates are inserted as text in the local short format and read back by datevalue on
        ' the database side. For today as day N, the lots kept are those expiring from day N to
        ' day N+7, both included.
        If InScadenza.Checked Then Comando = Comando & " and ScadenzaLotto <= datevalue( '" & _
                                                                    DateAdd(DateInterval.Day, 7, DateValue(CStr(Now.Date))) & _
                                                        "') and  ScadenzaLotto >= datevalue( '" & DateValue(CStr(Now.Date)) & "')"


        ' Lots that expired strictly before today. The CheckedChanged handlers uncheck InScadenza
        ' whenever Scaduti is checked.
        If Scaduti.Checked Then Comando = Comando & " and ScadenzaLotto < datevalue( '" & DateValue(CStr(Now.Date)) & "') "

        ' With g_ArchivioinCloud set, the finished command text is passed through
        ' TraduciQueryPerSQL before it is run.
        If DichiarazioniGenerali.g_ArchivioinCloud Then Comando = TraduciQueryPerSQL(Comando)

        Try
            Dati = New DataSet
            DatiDB = New OleDb.OleDbDataAdapter(Comando, ConnessioneDB)
            DatiDB.Fill(Dati, "TabellaLotti")

            'NON MODIFICABILI
            Dim ColonnaTmp As New DataGridViewTextBoxColumn
            ' Column 0 holds the lot Indice. IndiceSelezione, TrovaRowSelezionata and
            ' CercaLotto_Click all read it by position.
            ColonnaTmp.DataPropertyName = "TabellaLotti.Indice"
            ColonnaTmp.HeaderText = "Indice"
            ColonnaTmp.Name = "TabellaLotti.Indice"

            ' Each visible column is sized from its matching edit control plus this increment, so
            ' the grid columns line up with the fields above them.
            Dim IncrementiLargheColonne As Integer = 1

            Dim ColonnaTmpCodice As New DataGridViewTextBoxColumn
            ColonnaTmpCodice.DataPropertyName = "Codice"
            ColonnaTmpCodice.HeaderText = "Codice"
            ColonnaTmpCodice.Name = "Codice"

            Dim ColonnaTmpDescrizione As New DataGridViewTextBoxColumn
            ColonnaTmpDescrizione.DataPropertyName = "Descrizione255"
            ColonnaTmpDescrizione.HeaderText = "Descrizione255"
            ColonnaTmpDescrizione.Name = "Descrizione255"

            Dim ColonnaTmpNumeroLotto As New DataGridViewTextBoxColumn
            ColonnaTmpNumeroLotto.DataPropertyName = "NumeroLotto"
            ColonnaTmpNumeroLotto.HeaderText = "Lotto"
            ColonnaTmpNumeroLotto.Name = "NumeroLotto"
            ColonnaTmpNumeroLotto.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaTmpNumeroLotto.Width = NumeroLotto.Width + IncrementiLargheColonne

            Dim ColonnaTmpScadenza As New DataGridViewTextBoxColumn
            ColonnaTmpScadenza.DataPropertyName = "ScadenzaLotto"
            ColonnaTmpScadenza.HeaderText = "Scadenza"
            ColonnaTmpScadenza.Name = "ScadenzaLotto"
            ColonnaTmpScadenza.Width = ScadenzaLotto.Width + IncrementiLargheColonne

            Dim ColonnaTmpAttivo As New DataGridViewCheckBoxColumn
            ColonnaTmpAttivo.DataPropertyName = "Attivo"
            ColonnaTmpAttivo.HeaderText = "Attivo"
            ColonnaTmpAttivo.Name = "Attivo"
            ColonnaTmpAttivo.DefaultCellStyle.BackColor = Color.LightYellow
            ' The Attivo column also takes 9 extra pixels. With Fill mode it takes up whatever
            ' width is left over.
            ColonnaTmpAttivo.Width = Attivo.Width + IncrementiLargheColonne + 9
            ColonnaTmpAttivo.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            ' The image column has no data property, so every row shows PulsantePerImmagine's
            ' image. A click on this column (index 6) deletes the lot in Griglia_Click, and
            ' Griglia_CellMouseMove shows a hand cursor over it.
            Dim ColonnaTmpImmagine As New DataGridViewImageColumn
            ColonnaTmpImmagine.Image = PulsantePerImmagine.Image
            ColonnaTmpImmagine.DataPropertyName = ""
            ColonnaTmpImmagine.HeaderText = ""
            ColonnaTmpImmagine.Name = ""
            ColonnaTmpImmagine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaTmpImmagine.Width = 55


            ' The insert order fixes the positions that the rest of the form reads by number: 0
            ' Indice, 1 Codice, 2 Descrizione255, 3 NumeroLotto, 4 ScadenzaLotto, 5 Attivo, 6
            ' image. Changing this order would break Griglia_Click, CercaLotto_Click,
            ' TrovaRowSelezionata and PreparaStampa.
            Me.Griglia.Columns.Insert(0, ColonnaTmp)
            Me.Griglia.Columns.Insert(1, ColonnaTmpCodice)
            Me.Griglia.Columns.Insert(2, ColonnaTmpDescrizione)
            Me.Griglia.Columns.Insert(3, ColonnaTmpNumeroLotto)
            Me.Griglia.Columns.Insert(4, ColonnaTmpScadenza)
            Me.Griglia.Columns.Insert(5, ColonnaTmpAttivo)
            Me.Griglia.Columns.Insert(6, ColonnaTmpImmagine)


            ' The grid is bound only after the columns exist. Since AutoGenerateColumns is False,
            ' only columns whose DataPropertyName matches a field receive data.
            Griglia.DataSource = Dati.Tables("TabellaLotti").DefaultView

        Catch ex As Exception
            ' On a query or binding error the message is shown and the grid is made visible as it
            ' is. The hiding of columns and the other formatting below are skipped.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        Finally
        End Try


        ' Indice, Codice and Descrizione255 are hidden but still hold data, which Griglia_Click
        ' and CercaLotto_Click read to fill IndiceSelezione and LabelLotto.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(1).Visible = False
        Griglia.Columns(2).Visible = False


        ' Every column is made NotSortable, so row order stays as the query returned it. A click
        ' on a column header only clears the fields (Griglia_ColumnHeaderMouseClick).
        For i As Integer = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        If Griglia.RowCount <= 26 Then
            Griglia.Columns(6).Width = 88
        Else
            Griglia.Columns(6).Width = 70
        End If


        Griglia.Visible = True
        ' Clearing the selection raises SelectionChanged if a row was selected. With no mouse
        ' button held, that handler calls PulisciCampi.
        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Loads every TabellaMovimentiArticoli row for the lot in the NumeroLotto edit field (not the
    ''' search field), newest DataRiferimentoMovimentoArticoli first. The rows go into
    ''' GrigliaMovimentiLottoTemp with 19 fixed columns, and CompilaGrigliaMovimentiLotto then
    ''' builds the visible grid from them. It is called from PulisciCampi, Griglia_Click,
    ''' CercaLotto_Click and the Activated handler.
    ''' </summary>
    Sub AggiornaGrigliaMovimentiLottiTemp()
        Dim Comando As String
        Dim DatiDB As OleDb.OleDbDataAdapter
        Dim Dati As DataSet

        GrigliaMovimentiLottoTemp.DataSource = Nothing
        GrigliaMovimentiLottoTemp.RowCount = 1
        GrigliaMovimentiLottoTemp.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaMovimentiLottoTemp.ColumnCount = 0
        GrigliaMovimentiLottoTemp.Refresh()

        GrigliaMovimentiLottoTemp.AutoGenerateColumns = False

        ' The lot number is trimmed after passing through ConvertiInStringa. The NumeroLotto <> ''
        ' condition makes an empty lot return no movements instead of every movement that has a
        ' blank lot.
        Comando = "Select * From TabellaMovimentiArticoli Where NumeroLotto <> '' and NumeroLotto = '" & Trim(ConvertiInStringa(NumeroLotto.Text)) & "' ORDER BY DataRiferimentoMovimentoArticoli DESC "

        Try

            Dati = New DataSet
            DatiDB = New OleDb.OleDbDataAdapter(Comando, ConnessioneDB)
            DatiDB.Fill(Dati, "TabellaMovimentiArticoli")

            'NON MODIFICABILI
            Dim IncrementiLargheColonne As Integer = 1

            Dim ColonnaTmpIndiceDocumento As New DataGridViewTextBoxColumn
            ColonnaTmpIndiceDocumento.DataPropertyName = "IndiceDocumento"
            ColonnaTmpIndiceDocumento.HeaderText = "IndiceDocumento"
            ColonnaTmpIndiceDocumento.Name = "IndiceDocumento"

            Dim ColonnaTmpCodiceDocumento As New DataGridViewTextBoxColumn
            ColonnaTmpCodiceDocumento.DataPropertyName = "CodiceDocumento"
            ColonnaTmpCodiceDocumento.HeaderText = "CodiceDocumento"
            ColonnaTmpCodiceDocumento.Name = "CodiceDocumento"

            Dim ColonnaTmpTipoDocumento As New DataGridViewTextBoxColumn
            ColonnaTmpTipoDocumento.DataPropertyName = "TipoDocumento"
            ColonnaTmpTipoDocumento.HeaderText = "TipoDocumento"
            ColonnaTmpTipoDocumento.Name = "TipoDocumento"

            Dim ColonnaTmpNumeroDocumento As New DataGridViewTextBoxColumn
            ColonnaTmpNumeroDocumento.DataPropertyName = "NumeroDocumento"
            ColonnaTmpNumeroDocumento.HeaderText = "NumeroDocumento"
            ColonnaTmpNumeroDocumento.Name = "NumeroDocumento"

            Dim ColonnaTmpSerieDocumento As New DataGridViewTextBoxColumn
            ColonnaTmpSerieDocumento.DataPropertyName = "SerieDocumento"
            ColonnaTmpSerieDocumento.HeaderText = "SerieDocumento"
            ColonnaTmpSerieDocumento.Name = "SerieDocumento"

            Dim ColonnaTmpDataDocumento As New DataGridViewTextBoxColumn
            ColonnaTmpDataDocumento.DataPropertyName = "DataDocumento"
            ColonnaTmpDataDocumento.HeaderText = "DataDocumento"
            ColonnaTmpDataDocumento.Name = "DataDocumento"

            Dim ColonnaTmpIndiceAnagrafica As New DataGridViewTextBoxColumn
            ColonnaTmpIndiceAnagrafica.DataPropertyName = "IndiceAnagrafica"
            ColonnaTmpIndiceAnagrafica.HeaderText = "IndiceAnagrafica"
            ColonnaTmpIndiceAnagrafica.Name = "IndiceAnagrafica"

            Dim ColonnaTmpCodiceAnagrafica As New DataGridViewTextBoxColumn
            ColonnaTmpCodiceAnagrafica.DataPropertyName = "CodiceAnagrafica"
            ColonnaTmpCodiceAnagrafica.HeaderText = "CodiceAnagrafica"
            ColonnaTmpCodiceAnagrafica.Name = "CodiceAnagrafica"

            Dim ColonnaTmpRagioneSociale As New DataGridViewTextBoxColumn
            ColonnaTmpRagioneSociale.DataPropertyName = "RagioneSociale"
            ColonnaTmpRagioneSociale.HeaderText = "RagioneSociale"
            ColonnaTmpRagioneSociale.Name = "RagioneSociale"

            Dim ColonnaTmpCodice As New DataGridViewTextBoxColumn
            ColonnaTmpCodice.DataPropertyName = "Codice"
            ColonnaTmpCodice.HeaderText = "Codice"
            ColonnaTmpCodice.Name = "Codice"

            Dim ColonnaTmpDescrizione As New DataGridViewTextBoxColumn
            ColonnaTmpDescrizione.DataPropertyName = "Descrizione"
            ColonnaTmpDescrizione.HeaderText = "Descrizione"
            ColonnaTmpDescrizione.Name = "Descrizione"

            Dim ColonnaTmpUM As New DataGridViewTextBoxColumn
            ColonnaTmpUM.DataPropertyName = "UM"
            ColonnaTmpUM.HeaderText = "UM"
            ColonnaTmpUM.Name = "UM"

            Dim ColonnaTmpQta As New DataGridViewTextBoxColumn
            ColonnaTmpQta.DataPropertyName = "Qta"
            ColonnaTmpQta.HeaderText = "Qta"
            ColonnaTmpQta.Name = "Qta"

            Dim ColonnaTmpPrezzoUnitario As New DataGridViewTextBoxColumn
            ColonnaTmpPrezzoUnitario.DataPropertyName = "PrezzoUnitario"
            ColonnaTmpPrezzoUnitario.HeaderText = "PrezzoUnitario"
            ColonnaTmpPrezzoUnitario.Name = "PrezzoUnitario"

            Dim ColonnaTmpPrezzoTotale As New DataGridViewTextBoxColumn
            ColonnaTmpPrezzoTotale.DataPropertyName = "PrezzoTotale"
            ColonnaTmpPrezzoTotale.HeaderText = "PrezzoTotale"
            ColonnaTmpPrezzoTotale.Name = "PrezzoTotale"

            Dim ColonnaTmpScarica As New DataGridViewTextBoxColumn
            ColonnaTmpScarica.DataPropertyName = "Scarica"
            ColonnaTmpScarica.HeaderText = "Scarica"
            ColonnaTmpScarica.Name = "Scarica"

            Dim ColonnaTmpCarica As New DataGridViewTextBoxColumn
            ColonnaTmpCarica.DataPropertyName = "Carica"
            ColonnaTmpCarica.HeaderText = "Carica"
            ColonnaTmpCarica.Name = "Carica"

            Dim ColonnaTmpDataRiferimentoMovimentoArticoli As New DataGridViewTextBoxColumn
            ColonnaTmpDataRiferimentoMovimentoArticoli.DataPropertyName = "DataRiferimentoMovimentoArticoli"
            ColonnaTmpDataRiferimentoMovimentoArticoli.HeaderText = "DataRiferimentoMovimentoArticoli"
            ColonnaTmpDataRiferimentoMovimentoArticoli.Name = "DataRiferimentoMovimentoArticoli"

            Dim ColonnaTmpCodiceMagazzino As New DataGridViewTextBoxColumn
            ColonnaTmpCodiceMagazzino.DataPropertyName = "CodiceMagazzino"
            ColonnaTmpCodiceMagazzino.HeaderText = "CodiceMagazzino"
            ColonnaTmpCodiceMagazzino.Name = "CodiceMagazzino"


            ' CompilaGrigliaMovimentiLotto reads these columns by index: 0 IndiceDocumento, 1 to 5
            ' for the document reference, 8 RagioneSociale, 15 Scarica and 16 Carica. Inserting
            ' the columns in a different order would shift those readings.
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(0, ColonnaTmpIndiceDocumento)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(1, ColonnaTmpCodiceDocumento)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(2, ColonnaTmpTipoDocumento)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(3, ColonnaTmpNumeroDocumento)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(4, ColonnaTmpSerieDocumento)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(5, ColonnaTmpDataDocumento)

            Me.GrigliaMovimentiLottoTemp.Columns.Insert(6, ColonnaTmpIndiceAnagrafica)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(7, ColonnaTmpCodiceAnagrafica)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(8, ColonnaTmpRagioneSociale)

            Me.GrigliaMovimentiLottoTemp.Columns.Insert(9, ColonnaTmpCodice)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(10, ColonnaTmpDescrizione)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(11, ColonnaTmpUM)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(12, ColonnaTmpQta)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(13, ColonnaTmpPrezzoUnitario)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(14, ColonnaTmpPrezzoTotale)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(15, ColonnaTmpScarica)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(16, ColonnaTmpCarica)
            Me.GrigliaMovimentiLottoTemp.Columns.Insert(17, ColonnaTmpDataRiferimentoMovimentoArticoli)

            Me.GrigliaMovimentiLottoTemp.Columns.Insert(18, ColonnaTmpCodiceMagazzino)


            Me.GrigliaMovimentiLottoTemp.DataSource = Dati.Tables("TabellaMovimentiArticoli").DefaultView

        Catch ex As Exception
            ' After an error only the message is shown. Execution still reaches
            ' CompilaGrigliaMovimentiLotto with whatever the temporary grid holds.
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' The visible grid is always rebuilt from GrigliaMovimentiLottoTemp, so that grid must be
        ' filled first.
        CompilaGrigliaMovimentiLotto()
        GrigliaMovimentiLottoTemp.ClearSelection()

    End Sub

    ''' <summary>
    ''' Rebuilds GrigliaMovimentiLotto with six unbound columns and fills it by hand, one row per
    ''' row of GrigliaMovimentiLottoTemp. Along the way it adds up loaded and unloaded quantities to
    ''' produce the lot balance shown in LabelGiacenzaLotto.
    ''' </summary>
    Sub CompilaGrigliaMovimentiLotto()
        Dim Valore As Double
        Dim Caricato As Double
        Dim Scaricato As Double

        GrigliaMovimentiLotto.Visible = False
        GrigliaMovimentiLotto.DataSource = Nothing
        GrigliaMovimentiLotto.RowCount = 1
        GrigliaMovimentiLotto.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaMovimentiLotto.ColumnCount = 0
        GrigliaMovimentiLotto.Refresh()

        ' Column 0 shows ImmagineApriDoc's image on every row. A click there opens the referenced
        ' document or production sheet (GrigliaMovimentiLotto_Click), and the cursor turns to a
        ' hand over it.
        Dim ColonnaTmpImmagine As New DataGridViewImageColumn
        ColonnaTmpImmagine.Image = ImmagineApriDoc.Image
        ColonnaTmpImmagine.DataPropertyName = ""
        ColonnaTmpImmagine.HeaderText = ""
        ColonnaTmpImmagine.Name = ""
        ColonnaTmpImmagine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColonnaTmpImmagine.Width = 25


        ' These columns have no DataPropertyName because their values are written cell by cell
        ' below. Column 1 is hidden and holds the document index that the click handler reads.
        Dim ColonnaTmpIndiceDocumento As New DataGridViewTextBoxColumn
        ColonnaTmpIndiceDocumento.HeaderText = "IndiceDocumento"
        ColonnaTmpIndiceDocumento.Width = 30
        Dim ColonnaTmpRiferimento As New DataGridViewTextBoxColumn
        ColonnaTmpRiferimento.HeaderText = "Riferimento documento"
        ColonnaTmpRiferimento.Width = 285
        Dim ColonnaTmpCliente As New DataGridViewTextBoxColumn
        ColonnaTmpCliente.HeaderText = "Cliente / Fornitore"
        ColonnaTmpCliente.Width = 180
        ColonnaTmpCliente.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim ColonnaTmpScaricati As New DataGridViewTextBoxColumn
        ColonnaTmpScaricati.HeaderText = "Scaricati"
        ColonnaTmpScaricati.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaTmpScaricati.DefaultCellStyle.BackColor = Color.WhiteSmoke

        ColonnaTmpScaricati.Width = 60
        Dim ColonnaTmpCaricati As New DataGridViewTextBoxColumn
        ColonnaTmpCaricati.HeaderText = "Caricati"
        ColonnaTmpCaricati.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColonnaTmpCaricati.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColonnaTmpCaricati.Width = 60

        Me.GrigliaMovimentiLotto.Columns.Insert(0, ColonnaTmpImmagine)
        Me.GrigliaMovimentiLotto.Columns.Insert(1, ColonnaTmpIndiceDocumento)
        Me.GrigliaMovimentiLotto.Columns.Insert(2, ColonnaTmpRiferimento)
        Me.GrigliaMovimentiLotto.Columns.Insert(3, ColonnaTmpCliente)

        Me.GrigliaMovimentiLotto.Columns.Insert(4, ColonnaTmpScaricati)
        Me.GrigliaMovimentiLotto.Columns.Insert(5, ColonnaTmpCaricati)

        ' Hidden column 1 still keeps its values, so GrigliaMovimentiLotto_Click can read the
        ' index from it.
        GrigliaMovimentiLotto.Columns(1).Visible = False

        ' With no movements the columns are still created but no rows are added, and
        ' LabelGiacenzaLotto is left untouched. Griglia_Click and PulisciCampi have already
        ' blanked it.
        If GrigliaMovimentiLottoTemp.RowCount = 0 Then
            GrigliaMovimentiLotto.Visible = True
            Exit Sub
        End If

        Scaricato = 0
        Caricato = 0


        For i As Integer = 0 To GrigliaMovimentiLottoTemp.RowCount - 1

            ' Each added row is the last one, so RowCount - 1 addresses it. Its reference cell
            ' joins CodiceDocumento, TipoDocumento, NumeroDocumento and SerieDocumento, with
            ' number and series joined without a separator, followed by " del " and DataDocumento.
            GrigliaMovimentiLotto.Rows.Add(1)

            'ID Movimento
            GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(1).Value = _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(0).FormattedValue

            'Riferimento in previsione
            GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(2).Value = _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(1).FormattedValue & " - " & _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(2).FormattedValue & " n° " & _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(3).FormattedValue & _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(4).FormattedValue & _
                                                                        " del " & _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(5).FormattedValue


            'Cliente
            GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(3).Value = _
                                                                        GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(8).FormattedValue

            'Scaricato
            Valore = ConvertiInNumeroPerDB(GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(15).FormattedValue)
            ' A zero quantity is shown as an empty cell instead of a formatted zero. A nonzero one
            ' uses g_DecimaliQta decimals: for example 12 with 2 decimals shows 12.00 under an
            ' English locale.
            If Valore <> 0 Then
                GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(4).Value = FormatNumber(Valore, g_DecimaliQta)
            Else
                GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(4).Value = ""
            End If
            ' Zero values are still added to the totals, where they change nothing.
            Scaricato = Scaricato + Valore

            'Caricato
            Valore = ConvertiInNumeroPerDB(GrigliaMovimentiLottoTemp.Rows.Item(i).Cells(16).FormattedValue)
            If Valore <> 0 Then
                GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(5).Value = FormatNumber(Valore, g_DecimaliQta)
            Else
                GrigliaMovimentiLotto.Rows.Item(GrigliaMovimentiLotto.RowCount - 1).Cells(5).Value = ""
            End If
            Caricato = Caricato + Valore

        Next


        ' The balance is total loaded minus total unloaded. For example, movements of Carica 100,
        ' Scarica 30 and Scarica 25 give 100 - 55 = 45.
        LabelGiacenzaLotto.Text = FormatNumber(Caricato - Scaricato, g_DecimaliQta)

        GrigliaMovimentiLotto.Visible = True
        GrigliaMovimentiLotto.ClearSelection()

    End Sub

    ''' <summary>
    ''' Acts only for a click in column 0 of a row whose hidden document index is not zero. A
    ''' reference starting with "SP - " opens the production sheet; any other reference opens the
    ''' document form. Both paths first ask for confirmation.
    ''' </summary>
    Private Sub GrigliaMovimentiLotto_Click(sender As Object, e As EventArgs) Handles GrigliaMovimentiLotto.Click

        ' CurrentCellAddress.X is -1 when there is no current cell, so only a click that made a
        ' column 0 cell current gets past this test.
        If GrigliaMovimentiLotto.CurrentCellAddress.X = 0 Then

            'Nessuna riga o nessuna cella selezionata - Esiste una colonna 2
            If Val(GrigliaMovimentiLotto.Rows(GrigliaMovimentiLotto.CurrentRow.Index).Cells(1).FormattedValue) <> 0 Then

                'Apertura scheda produzione
                If Mid(GrigliaMovimentiLotto.Rows(GrigliaMovimentiLotto.CurrentRow.Index).Cells(2).FormattedValue, 1, 5) = "SP - " Then

                    ' Answering No leaves everything as it was, and RicompilaInActivated stays
                    ' unset.
                    If MsgBox("Aprire la scheda produzione?", vbQuestion + vbYesNo) = vbYes Then

                        Me.Cursor = Cursors.WaitCursor
                        RicompilaInActivated = True
                        ' The index travels to the other form through the global
                        ' g_IndiceSchedaProduzione. Val reads the leading digits of the hidden
                        ' cell's text.
                        g_IndiceSchedaProduzione = CLng(Val(GrigliaMovimentiLotto.Rows(GrigliaMovimentiLotto.CurrentRow.Index).Cells(1).FormattedValue))
                        ' Closing the default instance first means the next Show opens a new
                        ' instance, whose load reads the index just set.
                        F_SchedaProduzione.Close()
                        F_SchedaProduzione.Show()

                        Me.Cursor = Cursors.Default

                    End If

                Else
                    'Apertura documento - FATTURA PROFORMA - FATTURA ALLEGATO B - RICEVUTA FISCALE - FATTURA ACCOMPAGNATORIA - FATTURA DIFFERITA  -PREVENTIVO
                    If MsgBox("Aprire il documento?", vbQuestion + vbYesNo) = vbYes Then

                        Me.Cursor = Cursors.WaitCursor
                        RicompilaInActivated = True
                        ' The global g_IndiceDocumento carries the index to F_Documenti in the
                        ' same way that g_IndiceSchedaProduzione does for the production sheet.
                        g_IndiceDocumento = CLng(Val(GrigliaMovimentiLotto.Rows(GrigliaMovimentiLotto.CurrentRow.Index).Cells(1).FormattedValue))
                        F_Documenti.Close()
                        F_Documenti.Show()

                        Me.Cursor = Cursors.Default

                    End If

                End If

            End If

        End If

    End Sub

    Private Sub GrigliaMovimentiLotto_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaMovimentiLotto.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaMovimentiLotto_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaMovimentiLotto.CellMouseMove
            ' The hand cursor marks the clickable image column. It matches the column 0 test in
            ' GrigliaMovimentiLotto_Click.
            If e.ColumnIndex = 0 Then
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If
    End Sub

    Private Sub GrigliaMovimentiLotto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaMovimentiLotto.KeyPress
        ' Any key typed in the movements grid drops its selection, so no row stays highlighted.
        GrigliaMovimentiLotto.ClearSelection()
    End Sub
    ''' <summary>
    ''' Keeps Griglia's selection in step with IndiceSelezione. An empty or non-numeric text (Val
    ''' gives 0) clears the selection. Any other value selects the row that TrovaRowSelezionata
    ''' finds, and errors during that are ignored.
    ''' </summary>
    Private Sub IndiceSelezione_TextChanged(sender As Object, e As EventArgs) Handles IndiceSelezione.TextChanged

        On Error Resume Next
        If Val(IndiceSelezione.Text) = 0 Then
            Griglia.ClearSelection()
        Else
            Griglia.Rows(TrovaRowSelezionata(CInt(Val(IndiceSelezione.Text)))).Selected = True
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Scans Griglia from the top and returns the first row whose column 0 equals IndiceTMP. When
    ''' nothing matches, or an error stops the scan, the result is 0.
    ''' </summary>
    Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer
        On Error Resume Next

        Dim NumeroRiga As Integer = 0

        For i As Integer = 0 To Griglia.RowCount - 1

            If Griglia.Rows(i).Cells(0).FormattedValue = IndiceTMP Then
                NumeroRiga = i
                Exit For
            End If

        Next

        On Error GoTo 0

        TrovaRowSelezionata = NumeroRiga

    End Function


    ''' <summary>
    ''' Deletes the lot in IndiceSelezione, in this order of checks: a lot must be selected,
    ''' LottoInseritoInDocumenti must report NumeroLotto as unused, and the user must confirm.
    ''' Refusing the confirmation clears the fields.
    ''' </summary>
    Sub Cancella()

        Dim CancMDBTMP As New OleDb.OleDbCommand

        If Val(IndiceSelezione.Text) = 0 Then
            MsgBox("Attenzione selezionare il lotto da cancellare!", vbCritical)
            Exit Sub
        End If

        ' The usage check works on the lot number in the edit field, while the DELETE below works
        ' on the Indice. Both come from the same Griglia row when it is filled by Griglia_Click.
        If LottoInseritoInDocumenti(NumeroLotto.Text) Then
            MsgBox("Attenzione impossibile cancellare il lotto selezionato in quanto è stato inserito in uno o più documenti!", vbCritical)
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare il lotto selezionato?", vbQuestion + vbYesNo) = vbNo Then
            PulisciCampi()
            Exit Sub
        End If

        ' Val turns IndiceSelezione into a number, so the WHERE clause is a numeric comparison on
        ' indice.
        g_Comando = "DELETE from TabellaLotti where indice = " & Val(IndiceSelezione.Text)
        CancMDBTMP.CommandText = g_Comando
        CancMDBTMP.Connection = ConnessioneDB
        CancMDBTMP.ExecuteNonQuery()
        CancMDBTMP.Dispose()

        ' The grid is reloaded first so the deleted row is gone. PulisciCampi then empties the
        ' fields and reloads the movement grids, which come back empty.
        AggiornaGriglia()
        PulisciCampi()
        NumeroLottoRic.Focus()

    End Sub

    ''' <summary>
    ''' Copies the selected Griglia row into the edit fields and loads its movements. A click on
    ''' column 6 also starts a delete. The handler exits when no row is selected or the grid has not
    ''' yet been built with its columns, and errors are ignored throughout.
    ''' </summary>
    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click
        On Error Resume Next
        If Me.Griglia.SelectedRows.Count = 0 Or (Me.Griglia.ColumnCount <= 1) Then Exit Sub

        'Blocco il click appositamente inviato
        If NoGrigliaClick Then
            ' The selection made by code is dropped here. That in turn raises SelectionChanged
            ' with no rows selected.
            Me.Griglia.ClearSelection()
            Exit Sub
        End If

        ' The values come from the fixed column positions set in AggiornaGriglia: 0 Indice, 1 and
        ' 2 for the article label, 3 lot, 4 expiry, 5 Attivo.
        IndiceSelezione.Text = Me.Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue

        LabelLotto.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).formattedvalue & " - " & _
                    Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).formattedvalue

        NumeroLotto.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).formattedvalue
        ScadenzaLotto.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(4).formattedvalue
        ' The Attivo cell's Value is assigned to the checkbox directly rather than its formatted
        ' text.
        Attivo.Checked = Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).Value
        ' Blanked here because CompilaGrigliaMovimentiLotto writes a new balance only when the lot
        ' has movements.
        LabelGiacenzaLotto.Text = ""

        AggiornaGrigliaMovimentiLottiTemp()

        'Blocco Anomalie
        NoGrigliaClick = False

        'Pulsate colonna elimina 
        Dim cell As Point = Griglia.CurrentCellAddress
        ' Column 6 is the delete image. Cancella reloads Griglia, and the flag then makes any
        ' Griglia_Click reached through the new selection events do nothing until the next mouse
        ' press.
        If cell.X = 6 Then
            Cancella()
            NoGrigliaClick = True
        End If

        On Error GoTo 0

    End Sub


    Private Sub Griglia_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove

        If e.ColumnIndex = 6 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Griglia_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown
        ' Every real mouse press re-arms Griglia_Click, which undoes a NoGrigliaClick left set
        ' after a delete.
        NoGrigliaClick = False
    End Sub

    Private Sub Griglia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        ' Escape clears the edit fields. Enter (13) is matched but deliberately does nothing here.
        Select Case Asc(e.keyChar) ' trasformo il char in un numero
            Case 27
                'esc
                PulisciCampi()
            Case 13
        End Select

    End Sub

    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        ' A selection made from the keyboard is handled as if the row had been clicked. Losing
        ' every selected row clears the fields. Griglia_Click does not use its arguments.
        If Griglia.SelectedRows.Count > 0 Then
            Griglia_Click("", CType(AcceptButton, EventArgs))
        Else
            PulisciCampi()
        End If
    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Griglia.KeyDown
        ' Suppressing Enter stops the DataGridView from moving to the next row.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True

        ' The Delete key runs the same guarded Cancella as the image column, on the lot in
        ' IndiceSelezione.
        If e.KeyCode = Keys.Delete Then Cancella()

    End Sub

    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        ' A header click leaves the fields empty and the movement grids cleared.
        PulisciCampi()
    End Sub

    Private Sub NumeroLottoRic_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumeroLottoRic.KeyPress

        Select Case Asc(e.keyChar) ' trasformo il char in un numero
            Case 13
                ' Enter moves from the lot number to the expiry search field. It does not start a
                ' search.
                ScadenzaLottoRic.Focus()
        End Select

        Dim key As Integer = Convert.ToInt32(e.KeyChar)

        If key = 13 Then
            ' Sopprimo il suono.
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' Reruns the query with the current search fields. If exactly one row comes back, that row is
    ''' selected and its values are copied into the edit fields, just as Griglia_Click would do.
    ''' Otherwise focus goes back to the lot search field.
    ''' </summary>
    Private Sub CercaLotto_Click(sender As Object, e As EventArgs) Handles CercaLotto.Click

        AggiornaGriglia()
        If Griglia.RowCount = 1 Then
            ' NoGrigliaClick is raised while the row is selected, so that a Griglia_Click reached
            ' through SelectionChanged does not run its own field fill.
            NoGrigliaClick = True
            Griglia.Rows.Item(0).Selected = True
            NoGrigliaClick = False

            IndiceSelezione.Text = Griglia.Rows(0).Cells(0).FormattedValue
            LabelLotto.Text = Griglia.Rows(0).Cells(1).formattedvalue & " - " & _
                        Griglia.Rows(0).Cells(2).formattedvalue

            NumeroLotto.Text = Griglia.Rows(0).Cells(3).formattedvalue

            ScadenzaLotto.Text = Griglia.Rows(0).Cells(4).formattedvalue

            Attivo.Checked = Griglia.Rows(0).Cells(5).Value
            NoGrigliaClick = True
            Griglia.Rows(0).Selected = True
            NoGrigliaClick = False

            ' Movements are loaded only after NumeroLotto holds this row's lot, because the query
            ' reads that field.
            AggiornaGrigliaMovimentiLottiTemp()

        Else
            NumeroLottoRic.Focus()
        End If


    End Sub

    Private Sub ScadenzaLottoRic_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ScadenzaLottoRic.KeyPress

        Select Case Asc(e.keyChar) ' trasformo il char in un numero
            Case 13
                ' Enter first normalizes the typed text through ConvertiInDataSenzaMsgbox and then
                ' runs the same search as the Cerca button.
                ScadenzaLottoRic.Text = ConvertiInDataSenzaMsgbox(ScadenzaLottoRic.Text)

                CercaLotto_Click("", CType(AcceptButton, EventArgs))
        End Select

        Dim key As Integer = Convert.ToInt32(e.KeyChar)

        If key = 13 Then
            ' Sopprimo il suono.
            e.Handled = True
        End If

    End Sub

    Private Sub ScadenzaLottoRic_DoubleClick(sender As Object, e As EventArgs) Handles ScadenzaLottoRic.DoubleClick
        On Error Resume Next

        ' The calendar dialog is seeded with the current text through g_DataSelezionata. If it
        ' comes back empty, the field keeps its previous text.
        g_DataSelezionata = ScadenzaLottoRic.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then ScadenzaLottoRic.Text = g_DataSelezionata

        On Error GoTo 0
    End Sub

    Private Sub ScadenzaLottoRic_LostFocus(sender As Object, e As EventArgs) Handles ScadenzaLottoRic.LostFocus
        ' On leaving the field the text is normalized, and text that IsDateCris rejects is wiped.
        ' AggiornaGriglia therefore only meets valid dates or an empty field.
        ScadenzaLottoRic.Text = ConvertiInDataSenzaMsgbox(ScadenzaLottoRic.Text)
        If Not IsDateCris(ScadenzaLottoRic.Text) Then ScadenzaLottoRic.Text = ""
    End Sub

    ''' <summary>
    ''' Clears both search fields and reloads Griglia, with the checkbox filters still applied.
    ''' </summary>
    Private Sub ResetCampiRicerca_Click(sender As Object, e As EventArgs) Handles ResetCampiRicerca.Click
        NumeroLottoRic.Text = ""
        ScadenzaLottoRic.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub InScadenza_CheckedChanged(sender As Object, e As EventArgs) Handles InScadenza.CheckedChanged
        ' Any change resets the manual search and reloads the grid. The manual search controls are
        ' then disabled, and enabled again only if neither checkbox is checked.
        ResetCampiRicerca_Click("", CType(AcceptButton, EventArgs))

        NumeroLottoRic.Enabled = False
        ScadenzaLottoRic.Enabled = False
        CercaLotto.Enabled = False
        ResetCampiRicerca.Enabled = False

        ' Unchecking Scaduti here raises Scaduti_CheckedChanged when it was checked, which runs
        ' its own reset and reload.
        If InScadenza.Checked Then Scaduti.Checked = False


        If InScadenza.Checked = False And Scaduti.Checked = False Then
            NumeroLottoRic.Enabled = True
            ScadenzaLottoRic.Enabled = True
            CercaLotto.Enabled = True
            ResetCampiRicerca.Enabled = True
        End If


    End Sub


    Private Sub Scaduti_CheckedChanged(sender As Object, e As EventArgs) Handles Scaduti.CheckedChanged
        ResetCampiRicerca_Click("", CType(AcceptButton, EventArgs))

        NumeroLottoRic.Enabled = False
        ScadenzaLottoRic.Enabled = False
        CercaLotto.Enabled = False
        ResetCampiRicerca.Enabled = False

        ' Unchecking InScadenza here raises InScadenza_CheckedChanged when it was checked, so the
        ' two checkboxes are never both checked.
        If Scaduti.Checked Then InScadenza.Checked = False

        If InScadenza.Checked = False And Scaduti.Checked = False Then
            NumeroLottoRic.Enabled = True
            ScadenzaLottoRic.Enabled = True
            CercaLotto.Enabled = True
            ResetCampiRicerca.Enabled = True
        End If

    End Sub


    Private Sub InScadenza_MouseUp(sender As Object, e As MouseEventArgs) Handles InScadenza.MouseUp
        ' Reloads once more after a mouse toggle, when the CheckedChanged handlers of both
        ' checkboxes have finished updating them.
        AggiornaGriglia()
    End Sub

    Private Sub Scaduti_MouseUp(sender As Object, e As MouseEventArgs) Handles Scaduti.MouseUp
        AggiornaGriglia()
    End Sub


    ''' <summary>
    ''' The order matters. The ConnessioneDBLSollerix connection must be open before PreparaStampa
    ''' writes to TabellaStampa, and g_ReportStampa is set before the preview form is shown.
    ''' TimerStampa later restores the cursor and closes the connection.
    ''' </summary>
    Private Sub Stampa_Click(sender As Object, e As EventArgs) Handles Stampa.Click

        'Apre il database Sollerix
        ConnessioneDBLSollerix.Open()
        g_ReportStampa = "StampaDettaglioLotti"
        Me.Cursor = Cursors.WaitCursor

        'Riempe il DB Sollerix
        PreparaStampa()

        F_AnteprimaDiStampa.Show()

        TimerStampa.Start()

    End Sub

    ''' <summary>
    ''' Rebuilds TabellaStampa from the lots currently in Griglia. For each lot it reads that lot's
    ''' movements from ConnessioneDB and writes one print row per movement. Lots with no movements
    ''' add no rows.
    ''' </summary>
    Sub PreparaStampa()

        Dim ScriviMDBTMP As New OleDb.OleDbCommand
        Dim LeggiMDBTMP As New OleDb.OleDbCommand
        Dim sSQL As String
        Dim ContaCopie As Integer
        Dim MDBTMP As OleDb.OleDbDataReader

        ' The progress bar advances by one per Griglia row, whether or not that lot has movements.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        ' Emptying TabellaStampa first ensures the report holds only this run's rows.
        g_Comando = "DELETE from TabellaStampa "
        ScriviMDBTMP.CommandText = g_Comando
        ScriviMDBTMP.Connection = ConnessioneDBLSollerix
        ScriviMDBTMP.ExecuteNonQuery()
        ScriviMDBTMP.Dispose()


        If Griglia.Rows.Count > 0 Then

            For j As Integer = 0 To Griglia.RowCount - 1

                'Intestazione che precede i documenti
                ContaCopie = 0
                ' This is the same query as AggiornaGrigliaMovimentiLottiTemp, using the lot in
                ' column 3, so the printed order matches the on-screen movement order.
                sSQL = "Select * From TabellaMovimentiArticoli Where NumeroLotto <> '' and NumeroLotto = '" & Trim(ConvertiInStringa(Griglia.Rows(j).Cells(3).formattedvalue)) & "' ORDER BY DataRiferimentoMovimentoArticoli DESC "
                LeggiMDBTMP.CommandText = sSQL
                LeggiMDBTMP.Connection = ConnessioneDB
                MDBTMP = LeggiMDBTMP.ExecuteReader

                If MDBTMP.HasRows Then

                    While MDBTMP.Read

                        g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, Descrizione5) "
                        g_Comando = g_Comando & "VALUES ("
                        ' Only the first movement of each lot carries the lot heading in
                        ' Descrizione1. For example, a lot with three movements gives "Lotto: X
                        ' (scad. ...)" on the first row and '' on the next two.
                        If ContaCopie = 0 Then
                            ' A lot without an expiry date gets a heading without the "(scad.
                            ' ...)" part.
                            If Griglia.Rows(j).Cells(4).formattedvalue <> "" Then
                                g_Comando = g_Comando & "'Lotto: " & ConvertiInStringa(Griglia.Rows(j).Cells(3).formattedvalue) & "  (scad. " & ConvertiInStringa(Griglia.Rows(j).Cells(4).formattedvalue) & ")', "
                            Else
                                g_Comando = g_Comando & "'Lotto: " & ConvertiInStringa(Griglia.Rows(j).Cells(3).formattedvalue) & "', "
                            End If
                            ContaCopie = ContaCopie + 1
                        Else
                            g_Comando = g_Comando & "'', "
                        End If

                        ' TipoDocumento NumeroDocumento SerieDocumento DataDocumento
                        g_Comando = g_Comando & "'" & ConvertiInStringa(MDBTMP("CodiceDocumento") & " - " & MDBTMP("TipoDocumento") & " n° " & MDBTMP("NumeroDocumento") & MDBTMP("SerieDocumento") & " del " & MDBTMP("DataDocumento")) & "', "

                        'RagioneSociale,
                        g_Comando = g_Comando & "'" & ConvertiInStringa(MDBTMP("RagioneSociale")) & "', "

                        'Scarica
                        If Not IsDBNull(MDBTMP("Scarica")) Then
                            ' A null Scarica is printed as a formatted zero. The screen, by
                            ' contrast, shows zero as an empty cell.
                            g_Comando = g_Comando & "'" & ConvertiInStringa(FormatNumber(MDBTMP("Scarica"), g_DecimaliQta)) & "', "
                        Else
                            g_Comando = g_Comando & "'" & ConvertiInStringa(FormatNumber(0, g_DecimaliQta)) & "', "
                        End If

                        'Carica
                        If Not IsDBNull(MDBTMP("Carica")) Then
                            ' Carica follows the same null handling as Scarica. It is the last
                            ' value, so no comma follows it.
                            g_Comando = g_Comando & "'" & ConvertiInStringa(FormatNumber(MDBTMP("Carica"), g_DecimaliQta)) & "' "
                        Else
                            g_Comando = g_Comando & "'" & ConvertiInStringa(FormatNumber(0, g_DecimaliQta)) & "' "
                        End If


                        g_Comando = g_Comando & ")"

                        ScriviMDBTMP.CommandText = g_Comando
                        ScriviMDBTMP.Connection = ConnessioneDBLSollerix
                        ScriviMDBTMP.ExecuteNonQuery()
                        ScriviMDBTMP.Dispose()

                    End While

                End If

                ' The reader is closed before the next lot's reader is opened on the same command
                ' and connection.
                MDBTMP.Close()

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' Refresh lets the progress bar repaint during a long loop over many lots.
                ProgressBarMenu.Refresh()

            Next j

        End If

    End Sub

    ''' <summary>
    ''' A one-shot tick after printing starts: it restores the cursor, closes the connection that
    ''' Stampa_Click opened, resets the progress bar and stops the timer.
    ''' </summary>
    Private Sub TimerStampa_Tick(sender As Object, e As EventArgs) Handles TimerStampa.Tick

        Me.Cursor = Cursors.Default

        'Chiude il database Sollerix
        ConnessioneDBLSollerix.Close()

        ProgressBarMenu.Value = 0

        TimerStampa.Stop()
        TimerStampa.Enabled = False
    End Sub

    Private Sub Griglia_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Griglia.CellContentClick

    End Sub
End Class
