' Runs several panels of the article card form: a switch tied to the supplier grid, the list of
' recent purchases of the article from its current supplier, the per-warehouse check column, the
' move of a quantity between two warehouses, and the article's lot list. Each grid refresh empties
' the grid, runs an OLE DB query on the shared ConnessioneDB and binds hand-built columns, then
' makes every column non-sortable so the query's ORDER BY is the only ordering. Data passes to
' other forms through shared globals: g_DataSelezionata with the calendar, g_IndiceDocumento with
' the document form, and a flag that silences the move form's confirmation while its save handler
' is called directly. The recent-purchases and move panels exclude each other, since opening
' either one hides the other. Lots are written with INSERT or UPDATE statements with positional
' parameters, after a check that the lot number is not already taken.
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali

Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    'GRIGLIA FORNITORI
    Private Sub GrigliaFornitori_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaFornitori.RowsAdded
        ' The "update only supplier price" option stays enabled only while the supplier grid has
        ' at least one row. The RowsRemoved handler below repeats the same test, so adding or
        ' deleting rows keeps the switch in step.
        If GrigliaFornitori.RowCount = 0 Then
            AggiornaSoloPrezzoFornitore.Enabled = False
        Else
            AggiornaSoloPrezzoFornitore.Enabled = True
        End If
    End Sub

    Private Sub GrigliaFornitori_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaFornitori.RowsRemoved
        If GrigliaFornitori.RowCount = 0 Then
            AggiornaSoloPrezzoFornitore.Enabled = False
        Else
            AggiornaSoloPrezzoFornitore.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Any change to the option marks the card as modified, so the usual unsaved-changes check
    ''' applies before leaving or moving stock.
    ''' </summary>
    Private Sub AggiornaSoloPrezzoFornitore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaSoloPrezzoFornitore.CheckedChanged
        Modificato = True
    End Sub

    Private Sub InformazioniPrezziFornitori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioniPrezziFornitori.Click
        On Error Resume Next

        ' The dialog text goes into the shared g_TestoInformazioni before F_Informazioni opens.
        ' Errors are ignored, so a failure here never interrupts the card.
        g_TestoInformazioni = "Inserendo l'articolo in un documento impostato per aggiornare il prezzo di acquisto, verrà aggiornato solo il prezzo del fornitore altrimenti il prezzo di acquisto generale." & vbCrLf & vbCrLf

        F_Informazioni.ShowDialog()

        On Error GoTo 0

    End Sub

    ' ----------------------------------------------------------------------------------------------------

    ' GESTIONE ULTIMI ACQUISTI EFFETTUATI

    Private Sub VisualizzaUltimiAcquisti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisualizzaUltimiAcquisti.Click
        ' The move panel is hidden first, so at most one of the two panels is ever shown. The
        ' button toggles: a second click hides the purchases panel.
        GroupBoxSpostamentoArticolo.Visible = False

        If GroupBoxUltimiAcquisti.Visible Then
            GroupBoxUltimiAcquisti.Visible = False
        Else
            ' The list is requeried on every opening, so it always reflects the supplier currently
            ' shown in Fornitore and CodiceFornitore.
            Call AggiornaGrigliaUltimiAcquisti()
            LabelUltimiAcquisti.Text = "Ultimi acquisti da: " & Fornitore.Text
            GroupBoxUltimiAcquisti.Visible = True
            ' Nothing is left selected, so no document index is picked up until the user clicks a
            ' row.
            GrigliaUltimiAcquisti.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the recent-purchases grid for the pair formed by Codice.Text and
    ''' CodiceFornitore.Text. The grid is hidden while it is rebuilt and shown again at the end, and
    ''' also on a query error. The hidden column 0 carries the document index that the Click and
    ''' DoubleClick handlers use to open the document.
    ''' </summary>
    Public Sub AggiornaGrigliaUltimiAcquisti()
        GrigliaUltimiAcquisti.Visible = False
        GrigliaUltimiAcquisti.DataSource = Nothing
        ' Setting one row and then zero columns clears every previous column, so the inserts below
        ' always start at index 0.
        GrigliaUltimiAcquisti.RowCount = 1
        GrigliaUltimiAcquisti.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaUltimiAcquisti.ColumnCount = 0
        GrigliaUltimiAcquisti.Refresh()
        ' With automatic columns off, only the seven columns built below appear, even though the
        ' query returns more fields.
        GrigliaUltimiAcquisti.AutoGenerateColumns = False

        ' '''''''''''''''''''''''''''''''''''''''''''''' PREZZI FORNITORI ''''''''''''''''''''''''''''''''''''''''''''''

        Dim Indice As Integer
        ' Only article rows (Articolo = 1) are picked, from document types flagged both as coming
        ' from third parties and as creating a debt, for this article and supplier, newest date
        ' first. IIF turns a zero discount into an empty string, so a row without discounts shows
        ' blank discount cells instead of 0.
        Dim Query As String = "Select TabellaDocumenti.Indice, TabellaDocumenti.Riferimento, TabellaDocumenti.NumeroRiferimento, TabellaRighe.PrezzoUnitario, TabellaDocumenti.DataRiferimento, " _
            & " IIF(TabellaRighe.Sconto1 = 0, '', TabellaRighe.Sconto1) as PrimoSconto1, IIF(TabellaRighe.Sconto2 = 0, '', TabellaRighe.Sconto2) as PrimoSconto2 " _
            & " From (TabellaRighe INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento) " _
            & " INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaRighe.CodiceDocumento " _
            & " WHERE TabellaRighe.Codice = '" & ConvertiInStringa(Codice.Text) & "' and TabellaRighe.Articolo = 1 " _
            & " and TabellaParametriDocumenti.DocumentoDaTerzi = 1 and TabellaParametriDocumenti.CreaDebito = 1 " _
            & " and TabellaRighe.CodiceAnagrafica = '" & ConvertiInStringa(CodiceFornitore.Text) & "' ORDER BY TabellaDocumenti.DataRiferimento DESC"

        ' A cloud archive needs the query rewritten by TraduciQueryPerSQL. Otherwise the text is
        ' run as written on the OLE DB connection.
        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If

        Try
            Dim Tabella As New DataSet
            Dim Adattatore As New OLEDB.OleDbDataAdapter(Query, ConnessioneDB)
            Adattatore.Fill(Tabella, "TabellaDocumenti")

            ' ''''''''''  Impostazione colonne griglia pagine  '''''''''''''
            Indice = 1

            ' ######## COLONNA INDICE DOCUMENTO ###########
            Dim ColonnaIndiceDocumento As New DataGridViewTextBoxColumn
            ' Column bound to the document's Indice. It is hidden further down but is read as
            ' Cells(0) when a row is clicked.
            ColonnaIndiceDocumento.DataPropertyName = "Indice"
            ColonnaIndiceDocumento.HeaderText = "Indice"
            ColonnaIndiceDocumento.Name = "Indice"
            ' ######################################

            Dim ColonnaRiferimento As New DataGridViewTextBoxColumn
            ColonnaRiferimento.DataPropertyName = "Riferimento"
            ColonnaRiferimento.HeaderText = "Riferimento"
            ColonnaRiferimento.Name = "Riferimento"
            ColonnaRiferimento.Width = 140


            Dim ColonnaNumero As New DataGridViewTextBoxColumn
            ColonnaNumero.DataPropertyName = "NumeroRiferimento"
            ColonnaNumero.HeaderText = "N°"
            ColonnaNumero.Name = "NumeroRiferimento"
            ColonnaNumero.Width = 70


            Dim ColonnaData As New DataGridViewTextBoxColumn
            ColonnaData.DataPropertyName = "DataRiferimento"
            ColonnaData.HeaderText = "Data"
            ColonnaData.Name = "DataRiferimento"
            ColonnaData.Width = 70


            Dim ColonnaPrezzo As New DataGridViewTextBoxColumn
            ColonnaPrezzo.DataPropertyName = "PrezzoUnitario"
            ColonnaPrezzo.HeaderText = "Prezzo"
            ColonnaPrezzo.Name = "PrezzoUnitario"
            ColonnaPrezzo.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ' Prices are shown with the shared g_FormatoNumeri format string, and the column takes
            ' the width of the PrezzoFornitore edit field.
            ColonnaPrezzo.DefaultCellStyle.Format = g_FormatoNumeri
            ColonnaPrezzo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColonnaPrezzo.Width = PrezzoFornitore.Width


            Dim ColonnaSconto As New DataGridViewTextBoxColumn
            ' Both discount columns have empty headers and take the width of Sconto1Fornitore,
            ' including the second one bound to PrimoSconto2.
            ColonnaSconto.DataPropertyName = "PrimoSconto1"
            ColonnaSconto.HeaderText = ""
            ColonnaSconto.Name = "PrimoSconto1"
            ColonnaSconto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaSconto.Width = Sconto1Fornitore.Width


            Dim ColonnaMaggiorazione As New DataGridViewTextBoxColumn
            ColonnaMaggiorazione.DataPropertyName = "PrimoSconto2"
            ColonnaMaggiorazione.HeaderText = ""
            ColonnaMaggiorazione.Name = "PrimoSconto2"
            ColonnaMaggiorazione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaMaggiorazione.Width = Sconto1Fornitore.Width

            ' Inserimento  colonne  in griglia 
            GrigliaUltimiAcquisti.Columns.Insert(0, ColonnaIndiceDocumento)
            GrigliaUltimiAcquisti.Columns.Insert(1, ColonnaRiferimento)
            GrigliaUltimiAcquisti.Columns.Insert(2, ColonnaNumero)
            GrigliaUltimiAcquisti.Columns.Insert(3, ColonnaData)
            GrigliaUltimiAcquisti.Columns.Insert(4, ColonnaPrezzo)
            GrigliaUltimiAcquisti.Columns.Insert(5, ColonnaSconto)
            GrigliaUltimiAcquisti.Columns.Insert(6, ColonnaMaggiorazione)

            ' Impostazioni importanti per l'ordinamento
            GrigliaUltimiAcquisti.DataSource = Tabella
            GrigliaUltimiAcquisti.DataMember = "TabellaDocumenti"

        Catch ex As Exception
            ' On error the message is shown and the method leaves with the grid visible but
            ' without the sort settings below.
            MessageBox.Show(ex.Message)
            GrigliaUltimiAcquisti.Visible = True
            Exit Sub
        Finally

        End Try

        ' Anche se risulta poco chiaro l'ordinamento sulle singole colonne è stato
        ' impostato con il parametro : DataGridViewColumnSortMode.NotSortable per evitare 
        ' di creare conflitti con la query, che risulta la migliore metodo di ordinamento griglia!

        GrigliaUltimiAcquisti.Columns(0).Visible = False
        ' Every column is set to NotSortable so that clicking a header cannot reorder the rows
        ' away from the query's newest-first order.
        GrigliaUltimiAcquisti.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUltimiAcquisti.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUltimiAcquisti.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUltimiAcquisti.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUltimiAcquisti.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUltimiAcquisti.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUltimiAcquisti.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

        ' '''''''''''''''''''''''''''''''''''''''''''''' ENDE PREZZI FORNITORI ''''''''''''''''''''''''''''''''''''''''''''''

        GrigliaUltimiAcquisti.Visible = True

        GrigliaUltimiAcquisti.ClearSelection()
    End Sub

    Private Sub GrigliaUltimiAcquisti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaUltimiAcquisti.Click
        On Error Resume Next

        ' The hidden document index of the current row is copied into IndiceDocumentoFornitore. If
        ' there is no current row, the error is ignored and the field keeps its old value.
        IndiceDocumentoFornitore.Text = GrigliaUltimiAcquisti.Rows(GrigliaUltimiAcquisti.CurrentRow.Index).Cells(0).FormattedValue

        On Error GoTo 0
    End Sub

    Private Sub GrigliaUltimiAcquisti_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaUltimiAcquisti.DoubleClick

        ' Val returns 0 for empty or non-numeric text, so nothing opens until a row has been
        ' clicked. For example, "1234" sets g_IndiceDocumento to 1234.
        If Val(IndiceDocumentoFornitore.Text) <> 0 Then

            g_IndiceDocumento = Val(IndiceDocumentoFornitore.Text)

            ' Closing F_Documenti before showing it again makes the form reload from scratch,
            ' using the index just placed in g_IndiceDocumento.
            F_Documenti.Close()
            F_Documenti.Show()

        End If

    End Sub

    ' ----------------------------------------------------------------------------------------------------

    ' GESTIONE LAYOUT E CAMPI GRIGLIA MAGAZZINI


    Private Sub InTuttiIMagazzini_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InTuttiIMagazzini.MouseUp

        ' The change is flagged only on MouseUp, after the click has updated Checked, so the
        ' layout below reads the new state.
        Modificato = True

        Call AggiornaSituazioneCheckMagazzini()
    End Sub

    ''' <summary>
    ''' Adjusts the warehouse grid to the "all warehouses" option. When it is checked, column 5 of
    ''' every row is set to 1 and the column is hidden. When it is cleared, the column is shown
    ''' again and the description column narrows from 340 to 315 with Label46 moved to match.
    ''' </summary>
    Public Sub AggiornaSituazioneCheckMagazzini()

        Dim Magazzini As Integer


        ' With no rows, neither loop body runs, so the description column keeps this width of 10
        ' and Label46 stays where it was.
        If GrigliaMagazzini.RowCount = 0 Then
            ColumnDescrizioneMagazzino.Width = 10
        End If


        If InTuttiIMagazzini.Checked Then

            For Magazzini = 0 To GrigliaMagazzini.RowCount - 1
                ' Each row of column 5 is set to 1 while the option is checked, so every warehouse
                ' holds the same value when the column is hidden.
                GrigliaMagazzini.Rows(Magazzini).Cells(5).Value = 1 ' Così nello BEFORE UPDATE-> IsNull(me.Text,0)
                GrigliaMagazzini.Columns(5).Visible = False
                ColumnDescrizioneMagazzino.Width = 340
                Label46.Location = New Point(383, 11)
            Next

        Else
            ' Only the layout changes here. The values in column 5 are left as they are, so values
            ' previously forced to 1 stay 1 until edited.
            For Magazzini = 0 To GrigliaMagazzini.RowCount - 1
                GrigliaMagazzini.Columns(5).Visible = True
                ColumnDescrizioneMagazzino.Width = 315
                Label46.Location = New Point(357, 11)
            Next

        End If

    End Sub

    ' ----------------------------------------------------------------------------------------------------

    ' SPOSTAMENTO ARTICOLI MAGAZZINI 

    Private Sub DataSpostamento_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataSpostamento.DoubleClick

        On Error Resume Next

        ' The current text is handed to the calendar through g_DataSelezionata. An empty string on
        ' return leaves the field unchanged, and any error is ignored.
        g_DataSelezionata = DataSpostamento.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataSpostamento.Text = g_DataSelezionata
        End If

        On Error GoTo 0

    End Sub

    Private Sub DataRiferimentoSpostamentoArticoli_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DataSpostamento.LostFocus
        ' On leaving the field, ConvertiInData normalises whatever was typed into the date text
        ' that IsDateCris checks before the move.
        DataSpostamento.Text = ConvertiInData(DataSpostamento.Text)
    End Sub

    Private Sub QtaDaSpostare_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaDaSpostare.GotFocus
        QtaDaSpostare.SelectAll()
    End Sub

    Private Sub QtaDaSpostare_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtaDaSpostare.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))

        ' A typed '.' (ASCII 46) is replaced with ',' (ASCII 44), so the quantity is always
        ' entered with a comma as the decimal mark.
        If KeyAscii = 46 Then
            e.KeyChar = Chr(44)
        End If

    End Sub

    Private Sub QtaDaSpostare_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaDaSpostare.LostFocus
        ' The quantity is reformatted with g_DecimaliQta decimals. For example, with 3 decimals a
        ' typed 2 is shown as 2 followed by three decimal zeros.
        QtaDaSpostare.Text = FormatNumber(ConvertiInNumero(QtaDaSpostare.Text), g_DecimaliQta)
    End Sub

    Private Sub LabelSpostaArticolo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelSpostaArticolo.Click

        ' Unsaved changes must be resolved first. If VerificaModificato returns False, the panel
        ' does not open.
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        GroupBoxUltimiAcquisti.Visible = False

        If GroupBoxSpostamentoArticolo.Visible = False Then

            ' On opening, the warehouse lists are reloaded and the date and quantity reset to
            ' today and 1. Both warehouses start on the default one, so the same-warehouse check
            ' forces the user to pick a different destination.
            Call CaricaMagazzini()
            DataSpostamento.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)
            QtaDaSpostare.Text = FormatNumber(1, g_DecimaliQta)
            GroupBoxSpostamentoArticolo.Visible = True

        Else

            GroupBoxSpostamentoArticolo.Visible = False

        End If

    End Sub

    Private Sub MagazzinoPartenza_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagazzinoPartenza.SelectedIndexChanged
        ' Each code list and description list is filled in the same order by CaricaMagazzini, so
        ' the same index links a code to its description. Changing either combo sets the other
        ' one's text. The reverse event then finds its index unchanged, so the echo ends there.
        CodiceMagazzinoPartenza.Text = CodiceMagazzinoPartenza.Items(MagazzinoPartenza.SelectedIndex)
    End Sub

    Private Sub CodiceMagazzinoPartenza_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceMagazzinoPartenza.SelectedIndexChanged
        MagazzinoPartenza.Text = MagazzinoPartenza.Items(CodiceMagazzinoPartenza.SelectedIndex)
    End Sub

    Private Sub MagazzinoArrivo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagazzinoArrivo.SelectedIndexChanged
        CodiceMagazzinoArrivo.Text = CodiceMagazzinoArrivo.Items(MagazzinoArrivo.SelectedIndex)
    End Sub

    Private Sub CodiceMagazzinoArrivo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceMagazzinoArrivo.SelectedIndexChanged
        MagazzinoArrivo.Text = MagazzinoArrivo.Items(CodiceMagazzinoArrivo.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Fills the four warehouse combos and selects the default warehouse g_CodiceMagazzino /
    ''' g_DescrizioneMagazzino in all of them. Errors are ignored, so a failure leaves the combos
    ''' partly filled.
    ''' </summary>
    Public Sub CaricaMagazzini()
        On Error Resume Next

        CodiceMagazzinoPartenza.Text = ""
        CodiceMagazzinoPartenza.Items.Clear()

        CodiceMagazzinoArrivo.Text = ""
        CodiceMagazzinoArrivo.Items.Clear()

        MagazzinoPartenza.Text = ""
        MagazzinoPartenza.Items.Clear()

        MagazzinoArrivo.Text = ""
        MagazzinoArrivo.Items.Clear()


        If g_EsistenzaPiuMagazzini = True Then
            Dim Indice As Integer
            ' Slots 1 to 99 of VMagazzini are scanned, with column 1 as the code and column 2 as
            ' the description. The first empty code ends the list, so a gap hides every warehouse
            ' after it.
            For Indice = 1 To 99
                If VMagazzini(Indice, 1) <> "" Then
                    CodiceMagazzinoPartenza.Items.Add(VMagazzini(Indice, 1))
                    CodiceMagazzinoArrivo.Items.Add(VMagazzini(Indice, 1))
                    MagazzinoPartenza.Items.Add(VMagazzini(Indice, 2))
                    MagazzinoArrivo.Items.Add(VMagazzini(Indice, 2))
                Else
                    Exit For
                End If
            Next
        Else
            ' With a single warehouse, both ends list only the default one. A move is then always
            ' refused by the same-warehouse check.
            CodiceMagazzinoPartenza.Items.Add(g_CodiceMagazzino)
            CodiceMagazzinoArrivo.Items.Add(g_CodiceMagazzino)
            MagazzinoPartenza.Items.Add(g_DescrizioneMagazzino)
            MagazzinoArrivo.Items.Add(g_DescrizioneMagazzino)
        End If

        CodiceMagazzinoPartenza.Text = g_CodiceMagazzino
        CodiceMagazzinoArrivo.Text = g_CodiceMagazzino
        MagazzinoPartenza.Text = g_DescrizioneMagazzino
        MagazzinoArrivo.Text = g_DescrizioneMagazzino

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Checks run in order: the two warehouses must differ, the date must be valid, the quantity
    ''' must be above zero, and the user must confirm. Each failure puts focus on the field to fix
    ''' and stops.
    ''' </summary>
    Private Sub SpostaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpostaArticolo.Click

        'Controlli preliminari

        If CodiceMagazzinoPartenza.Text = CodiceMagazzinoArrivo.Text Then
            MsgBox("Attenzione il magazzino di arrivo non può corrispondere con quello di partenza!", MsgBoxStyle.Critical)
            MagazzinoArrivo.Focus()
            Exit Sub
        End If

        If IsDateCris(DataSpostamento.Text) = False Then
            MsgBox("Attenzione, la data di riferimento dello spostamento non è corretta!", MsgBoxStyle.Critical)
            DataSpostamento.Focus()
            Exit Sub
        End If

        If ConvertiInNumero(QtaDaSpostare.Text) <= 0 Then
            MsgBox("Attenzione valore non ammesso!", MsgBoxStyle.Critical)
            QtaDaSpostare.Focus()
            Exit Sub
        End If

        If MsgBox("Spostare " & UM.Text & " " & QtaDaSpostare.Text & " dell'articolo visualizzato dal magazzino: " & MagazzinoPartenza.Text & " al magazzino: " & MagazzinoArrivo.Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        On Error Resume Next

        ' Any open instance of the move form is closed first, so the row added below goes into an
        ' empty grid at index 0.
        F_SpostamentoArticoli.Close()

        On Error GoTo 0

        F_SpostamentoArticoli.WindowState = FormWindowState.Minimized
        ' The form is shown minimised and DoEvents lets it finish loading before its controls are
        ' filled.
        F_SpostamentoArticoli.Show()
        Application.DoEvents()

        F_SpostamentoArticoli.DataRiferimentoSpostamentoArticoli.Text = DataSpostamento.Text

        'Inserimento riga 
        F_SpostamentoArticoli.GrigliaSpostamento.Rows.Add()
        F_SpostamentoArticoli.GrigliaSpostamento.Rows(0).Cells(0).Value = Codice.Text
        F_SpostamentoArticoli.GrigliaSpostamento.Rows(0).Cells(1).Value = Descrizione.Text
        F_SpostamentoArticoli.GrigliaSpostamento.Rows(0).Cells(2).Value = UM.Text
        F_SpostamentoArticoli.GrigliaSpostamento.Rows(0).Cells(3).Value = FormatNumber(ConvertiInNumero(QtaDaSpostare.Text), g_DecimaliQta)
        ' Warehouse cells hold the text "code - description", built from the combos of this panel.
        F_SpostamentoArticoli.GrigliaSpostamento.Rows(0).Cells(4).Value = CodiceMagazzinoPartenza.Text & " - " & MagazzinoPartenza.Text
        F_SpostamentoArticoli.GrigliaSpostamento.Rows(0).Cells(5).Value = CodiceMagazzinoArrivo.Text & " - " & MagazzinoArrivo.Text

        ' The flag is True only around the direct call to the move form's save handler, which runs
        ' with its confirmation message box silenced, and it is reset right after.
        g_NonvisualizzareMsgBoxConfermaRegistrazioneSpostamentoArticoli = True

        F_SpostamentoArticoli.SalvaSpostamentoArticoli_Click("", AcceptButton)
        g_NonvisualizzareMsgBoxConfermaRegistrazioneSpostamentoArticoli = False

        F_SpostamentoArticoli.Close()
        Application.DoEvents()

        ' Reloading the article by its index refreshes the stock shown on this card after the
        ' move.
        Call CaricaArticolo("Indice")

        ' A shared flag is left at True for code that checks it later, after the move has been
        ' saved.
        g_AggiornaF_MagazzinoInActivated = True

        Me.Cursor = Cursors.Default

        MsgBox("Spostamento eseguito con successo!", MsgBoxStyle.Information)

        GroupBoxSpostamentoArticolo.Visible = False
    End Sub

    ' ----------------------------------------------------------------------------------------------------

    ' GESTIONE CAMPI GRIGLIA LOTTI 
    Public Sub AggiornaGrigliaLotti()
        ' Rebuilds the lot grid for the article whose index is in Me.Indice.Text, newest lot
        ' first. Lots are written by InserisciLotto_Click, which calls this method again after
        ' each insert or update.
        GrigliaLotti.Visible = False
        GrigliaLotti.DataSource = Nothing
        GrigliaLotti.RowCount = 1
        GrigliaLotti.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaLotti.ColumnCount = 0
        GrigliaLotti.Refresh()
        GrigliaLotti.AutoGenerateColumns = False


        Dim Indice As Integer
        ' The article index is sent through Val, so empty text queries index 0.
        Dim Query As String = "Select * From TabellaLotti WHERE IndiceArticoloAssociato = " & Val(Me.Indice.Text) & " ORDER BY Indice DESC "


        Try
            Dim Tabella As New DataSet
            Dim Adattatore As New OLEDB.OleDbDataAdapter(Query, ConnessioneDB)
            Adattatore.Fill(Tabella, "TabellaLotti")

            ' ''''''''''  Impostazione colonne griglia lotti  '''''''''''''

            ' ######## COLONNA 1: INDICE LOTTO ###########
            Dim ColonnaIndice As New DataGridViewTextBoxColumn
            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"
            ' ######################################

            ' ######## COLONNA 2: INDICE ARTICOLO ASSOCIATO ###########
            Indice = 1
            Dim ColonnaIndiceArticoloAssociato As New DataGridViewTextBoxColumn
            ColonnaIndiceArticoloAssociato.DataPropertyName = "IndiceArticoloAssociato"
            ColonnaIndiceArticoloAssociato.HeaderText = "IndiceArticoloAssociato"
            ColonnaIndiceArticoloAssociato.Name = "IndiceArticoloAssociato"
            ' ######################################

            ' ######## COLONNA 3: CODICE ARTICOLO ASSOCIATO ###########
            Dim ColonnaCodiceArticoloAssociato As New DataGridViewTextBoxColumn
            ColonnaCodiceArticoloAssociato.DataPropertyName = "CodiceArticoloAssociato"
            ColonnaCodiceArticoloAssociato.HeaderText = "CodiceArticoloAssociato"
            ColonnaCodiceArticoloAssociato.Name = "CodiceArticoloAssociato"
            ' ######################################

            ' ######## COLONNA 4: NUMERO LOTTO ###########
            Dim ColonnaNumeroLotto As New DataGridViewTextBoxColumn
            ColonnaNumeroLotto.DataPropertyName = "NumeroLotto"
            ColonnaNumeroLotto.HeaderText = "N° Lotto"
            ColonnaNumeroLotto.Name = "NumeroLotto"
            ColonnaNumeroLotto.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaNumeroLotto.Width = NumeroLotto.Width + Indice - 1
            ' ######################################

            ' ######## COLONNA 5: SCADENZA ###########
            Dim ColonnaScadenza As New DataGridViewTextBoxColumn
            ColonnaScadenza.DataPropertyName = "ScadenzaLotto"
            ColonnaScadenza.HeaderText = "Scadenza"
            ColonnaScadenza.Name = "ScadenzaLotto"
            ColonnaScadenza.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaScadenza.Width = ScadenzaLotto.Width + Indice
            ' ######################################

            ' ######## COLONNA 6: ATTIVO ############
            Dim ColonnaAttivo As New DataGridViewCheckBoxColumn
            ' The check box column is bound to Attivo, the value InserisciLotto_Click writes from
            ' the CheckState of LottoAttivo.
            ColonnaAttivo.DataPropertyName = "Attivo"
            ColonnaAttivo.HeaderText = " "
            ColonnaAttivo.Name = "Attivo"
            ColonnaAttivo.DefaultCellStyle.BackColor = Color.LightYellow
            ColonnaAttivo.Width = 21
            ' #######################################

            ' ######## COLONNA 7: PULSANTE ###########
            Dim ColonnaPulsante As New DataGridViewImageColumn
            ' This unbound column shows the same image, taken from PulsantePerImmagine, in every
            ' row. Filling the remaining width, it sits at index 6.
            ColonnaPulsante.Image = PulsantePerImmagine.Image
            ColonnaPulsante.DataPropertyName = ""
            ColonnaPulsante.HeaderText = ""
            ColonnaPulsante.Name = ""
            ColonnaPulsante.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaPulsante.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' ######################################


            ' Inserimento  colonne  in griglia lotti
            GrigliaLotti.Columns.Insert(0, ColonnaIndice)
            GrigliaLotti.Columns.Insert(1, ColonnaIndiceArticoloAssociato)
            GrigliaLotti.Columns.Insert(2, ColonnaCodiceArticoloAssociato)
            GrigliaLotti.Columns.Insert(3, ColonnaNumeroLotto)
            GrigliaLotti.Columns.Insert(4, ColonnaScadenza)
            GrigliaLotti.Columns.Insert(5, ColonnaAttivo)
            GrigliaLotti.Columns.Insert(6, ColonnaPulsante)

            ' Impostazioni importanti per l'ordinamento
            GrigliaLotti.DataSource = Tabella.Tables("TabellaLotti").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            GrigliaLotti.Visible = True
            Exit Sub
        Finally

        End Try

        ' The first three columns (lot index, article index, article code) are kept in the grid
        ' but hidden.
        GrigliaLotti.Columns(0).Visible = False
        GrigliaLotti.Columns(1).Visible = False
        GrigliaLotti.Columns(2).Visible = False

        ' Anche se risulta poco chiaro l'ordinamento sulle singole colonne è stato
        ' impostato con il parametro : DataGridViewColumnSortMode.NotSortable per evitare 
        ' di creare conflitti con la query, che risulta la migliore metodo di ordinamento griglia!

        For Indice = 0 To GrigliaLotti.ColumnCount - 1
            GrigliaLotti.Columns(Indice).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The width of column 6 is traced from the row count: with three rows or fewer it gets 55,
        ' and with four or more it gets 38.
        If GrigliaLotti.RowCount <= 3 Then
            GrigliaLotti.Columns(6).Width = 55
        Else
            GrigliaLotti.Columns(6).Width = 38
        End If

        ' '''''''''''''''''''''''''''''''''''''''''''''' ENDE LOTTI ''''''''''''''''''''''''''''''''''''''''''''''

        GrigliaLotti.Visible = True
        GrigliaLotti.ClearSelection()

    End Sub

    Private Sub NumeroLotto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroLotto.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Enter (13) moves on to the expiry field and Escape (27) calls PulisciCampi. Setting
        ' Handled for Enter only stops the key from reaching the text box.
        If KeyAscii = 13 Then : ScadenzaLotto.Focus()
        End If
        If KeyAscii = 27 Then : PulisciCampi()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub ScadenzaLotto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScadenzaLotto.KeyPress

        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Enter normalises the expiry text and then saves the lot at once by calling the insert
        ' handler directly. That handler never reads its sender or event arguments.
        If KeyAscii = 13 Then : ScadenzaLotto.Text = ConvertiInDataSenzaMsgbox(ScadenzaLotto.Text) : InserisciLotto_Click("", AcceptButton)
        End If
        If KeyAscii = 27 Then : PulisciCampi()
        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub ScadenzaLotto_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ScadenzaLotto.DoubleClick

        On Error Resume Next

        ' NoAggiornaActivate is True only while the modal calendar is open and is reset as soon as
        ' it closes. Errors in between are ignored.
        NoAggiornaActivate = True
        g_DataSelezionata = ScadenzaLotto.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            ScadenzaLotto.Text = g_DataSelezionata
        End If
        NoAggiornaActivate = False

        On Error GoTo 0
    End Sub

    Private Sub ScadenzaLotto_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ScadenzaLotto.LostFocus
        ' An expiry that is still not a valid date after normalising is cleared, so the lot is
        ' saved with no expiry rather than with bad text.
        ScadenzaLotto.Text = ConvertiInDataSenzaMsgbox(ScadenzaLotto.Text)
        If IsDateCris(ScadenzaLotto.Text) = False Then : ScadenzaLotto.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns True and warns when the lot number is already used by a lot whose index differs from
    ''' Indice. The search covers all articles, and only the first match is read. For example,
    ''' editing lot 12 while keeping its number "A1" finds index 12 and returns False. For a new
    ''' lot, Indice is 0.
    ''' </summary>
    Function EsistenzaLotto(ByVal Indice As Integer, ByVal Lotto As String) As Boolean
        Dim myCMD As New OleDb.OleDbCommand
        Dim myReader As OleDb.OleDbDataReader
        EsistenzaLotto = False

        ' The query text is also left in the shared g_Comando, and the reader runs on the shared
        ' ConnessioneDB.
        g_Comando = "Select Indice FROM TabellaLotti where NumeroLotto = '" & ConvertiInStringa(Lotto) & "' "
        myCMD.CommandText = g_Comando
        myCMD.Connection = ConnessioneDB

        myReader = myCMD.ExecuteReader()

        If myReader.HasRows Then
            myReader.Read()
            If myReader("Indice") <> Indice Then
                EsistenzaLotto = True
                MsgBox("Attenzione, lotto già esistente, impossibile inserire!", MsgBoxStyle.Critical)
            End If
        End If
        myReader.Close()
    End Function

    ''' <summary>
    ''' Adds the lot typed in NumeroLotto/ScadenzaLotto to this item, or updates the lot selected
    ''' in the grid (IndiceSelezione). A lot number must be unique across all items (EsistenzaLotto).
    ''' </summary>
    Private Sub InserisciLotto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InserisciLotto.Click
        Dim Comando As New OleDb.OleDbCommand

        ' Nothing happens for an article without an index, since a lot has no article to attach
        ' to.
        If Val(Indice.Text) = 0 Then Exit Sub

        If Trim(NumeroLotto.Text) = "" Then
            MsgBox("Attenzione, inserire il numero di lotto!", MsgBoxStyle.Exclamation)
            NumeroLotto.Focus()
            Exit Sub
        End If

        ' The uniqueness check is given the selected lot's index, so an update is not blocked by
        ' the lot's own number.
        If EsistenzaLotto(Val(IndiceSelezione.Text), Trim(NumeroLotto.Text)) = True Then
            Exit Sub
        End If

        ' IndiceSelezione = 0 means a new lot, and any other value updates that lot. OLE DB
        ' parameters bind by position, so the adds below follow the '?' order: five values for
        ' INSERT and four for UPDATE, with the lot index last.
        If Val(IndiceSelezione.Text) = 0 Then
            Comando.CommandText = "INSERT INTO TabellaLotti (IndiceArticoloAssociato, CodiceArticoloAssociato, NumeroLotto, ScadenzaLotto, Attivo) VALUES (?, ?, ?, ?, ?)"
            Comando.Parameters.AddWithValue("IndiceArticoloAssociato", CLng(Val(Indice.Text)))
            Comando.Parameters.AddWithValue("CodiceArticoloAssociato", Trim(Codice.Text))
        Else
            Comando.CommandText = "UPDATE TabellaLotti SET NumeroLotto = ?, ScadenzaLotto = ?, Attivo = ? WHERE Indice = ?"
        End If
        Comando.Parameters.AddWithValue("NumeroLotto", Trim(NumeroLotto.Text))
        If IsDateCris(ScadenzaLotto.Text) = True Then
            ' DateValue turns a valid expiry text into a date. Otherwise DBNull is stored, so an
            ' empty expiry saves a lot with no date.
            Comando.Parameters.AddWithValue("ScadenzaLotto", DateValue(ScadenzaLotto.Text))
        Else
            Comando.Parameters.AddWithValue("ScadenzaLotto", DBNull.Value)
        End If
        ' GetHashCode on the CheckState enum gives its integer value: 0 when cleared and 1 when
        ' checked.
        Comando.Parameters.AddWithValue("Attivo", LottoAttivo.CheckState.GetHashCode)
        If Val(IndiceSelezione.Text) <> 0 Then
            Comando.Parameters.AddWithValue("Indice", CLng(Val(IndiceSelezione.Text)))
        End If
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' After the write, the grid is requeried, the lot fields are emptied and focus returns to
        ' the lot number, ready for the next entry.
        AggiornaGrigliaLotti()
        PulisciCampiLotti()
        NumeroLotto.Focus()
    End Sub

End Class
