' Builds and drives two grids on the form. The upper grid lists records of type 'Articolo' from
' TabellaArticoli, read through an OleDb query that the search fields shape. The lower grid holds
' the components the user adds; its rows are filled by code, not bound to data.
' AggiornaGrigliaArticoli and AggiornaGrigliaComponenti each rebuild their grid's columns from
' scratch. The article grid's mouse-up handler then reads cells and writes into the component grid
' by fixed column position, so the insert order in both builders must not change. After every
' mouse-up in the article grid, CalcolaTotaleArticoloComposto runs.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class F_DistintaBase
    Inherits System.Windows.Forms.Form

#Region " GRIGLIA ARTICOLI "

    ''' <summary>
    ''' Rebuilds the article grid from nothing on each call: it clears the old binding and columns,
    ''' runs the filtered query, creates ten columns in a fixed order and binds the result.
    ''' GrigliaArticoli_MouseUp reads the Indice, Codice, Descrizione and UM cells by name, but
    ''' reads price and discounts by index 5, 7 and 8 and the button by index 9, so those positions
    ''' must not move.
    ''' </summary>
    Public Sub AggiornaGrigliaArticoli()

        ' The grid stays hidden while it is torn down and rebuilt. It is shown again after the Try
        ' block, so it reappears even when the query fails.
        GrigliaArticoli.Visible = False
        ' The binding must be dropped first, because a DataGridView refuses to have RowCount set
        ' while it is data-bound.
        GrigliaArticoli.DataSource = Nothing
        GrigliaArticoli.RowCount = 1
        GrigliaArticoli.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaArticoli.ColumnCount = 0
        GrigliaArticoli.Refresh()
        ' Without this, binding the DataView would also add a column for every field of
        ' TabellaArticoli. Here only the columns created below appear, each tied to a field
        ' through DataPropertyName.
        GrigliaArticoli.AutoGenerateColumns = False

        Dim i As Integer

        ' Every filter below is appended with "and", so the Tipologia condition is always present
        ' and all filled search fields must match together.
        Dim Sql As String = "Select * From TabellaArticoli Where Tipologia = 'Articolo' "
        ' Prefix mode compares the leading characters. For example, CodiceRic "AB1" appends " and
        ' left(Codice,3) = 'AB1'". The other mode finds the text anywhere in the field through
        ' like '%AB1%'. An empty box adds no condition.
        If CercaIniziali.Checked = True Then
            If CodiceRic.Text <> "" Then
                Sql = Sql & " and left(Codice," & Len(CodiceRic.Text) & ") = '" & ConvertiInStringa(CodiceRic.Text) & "'"
            End If
            If DescrizioneRic.Text <> "" Then
                Sql = Sql & " and left(Descrizione," & Len(DescrizioneRic.Text) & ") = '" & ConvertiInStringa(DescrizioneRic.Text) & "'"
            End If
        Else
            If CodiceRic.Text <> "" Then
                Sql = Sql & " and Codice like '%" & ConvertiInStringa(CodiceRic.Text) & "%' "
            End If
            If DescrizioneRic.Text <> "" Then
                Sql = Sql & " and Descrizione like '%" & ConvertiInStringa(DescrizioneRic.Text) & "%' "
            End If
        End If
        ' The four Campo boxes are exact-match filters, and each one applies only when it is not
        ' empty.
        If Campo1.Text <> "" Then
            Sql = Sql & " and campo1 = '" & ConvertiInStringa(Campo1.Text) & "'"
        End If
        If Campo2.Text <> "" Then
            Sql = Sql & " and campo2 = '" & ConvertiInStringa(Campo2.Text) & "'"
        End If
        If Campo3.Text <> "" Then
            Sql = Sql & " and campo3 = '" & ConvertiInStringa(Campo3.Text) & "'"
        End If
        If Campo4.Text <> "" Then
            Sql = Sql & " and campo4 = '" & ConvertiInStringa(Campo4.Text) & "'"
        End If
        ' Any other Ordinamento text adds no ORDER BY, leaving the row order to the database.
        ' Header sorting is switched off later, so the order set here is the one the user sees.
        If Ordinamento.Text = "Codice" Then
            Sql = Sql & " ORDER BY Codice "
        End If
        If Ordinamento.Text = "Descrizione" Then
            Sql = Sql & " ORDER BY Descrizione255 "
        End If

        ' When g_ArchivioinCloud is set, the finished query text is passed through
        ' TraduciQueryPerSQL before it is run.
        If g_ArchivioinCloud = True Then
            Sql = FunzioniGenerali.TraduciQueryPerSQL(Sql)
        End If

        Try
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter(Sql, ConnessioneDB)

            ' The result is stored under the table name "TabellaArticoli", and the DataSource
            ' assignment below looks it up by that same name.
            da.Fill(ds, "TabellaArticoli")

            'INDICE
            Dim ColumnIndice As New DataGridViewTextBoxColumn
            ColumnIndice.DataPropertyName = "Indice"
            ColumnIndice.HeaderText = "Indice"
            ColumnIndice.Name = "Indice"
            i = 1

            'CODICE
            Dim ColumnCodice As New DataGridViewTextBoxColumn
            ColumnCodice.DataPropertyName = "Codice"
            ColumnCodice.HeaderText = "Codice"
            ColumnCodice.Name = "Codice"
            ColumnCodice.Width = 120

            'DESCRIZIONE
            Dim ColumnDescrizione As New DataGridViewTextBoxColumn
            ColumnDescrizione.DataPropertyName = "Descrizione"
            ColumnDescrizione.HeaderText = "Descrizione"
            ColumnDescrizione.Name = "Descrizione"
            ColumnDescrizione.Width = 420
            ColumnDescrizione.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' UNITA DI MISURA
            Dim ColumnUnitàdiMisura As New DataGridViewTextBoxColumn
            ColumnUnitàdiMisura.DataPropertyName = "UM"
            ColumnUnitàdiMisura.HeaderText = "UM"
            ColumnUnitàdiMisura.Name = "UM"
            ColumnUnitàdiMisura.Width = 50

            'QTA
            Dim ColumnQuantità As New DataGridViewTextBoxColumn
            ColumnQuantità.DataPropertyName = "Qta"
            ColumnQuantità.HeaderText = "Q.tà"
            ColumnQuantità.Name = "Qta"
            ColumnQuantità.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnQuantità.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ' g_FormatoQta is a shared display format, and the component grid's quantity column
            ' uses it too.
            ColumnQuantità.DefaultCellStyle.Format = g_FormatoQta
            ColumnQuantità.Width = 105

            'PREZZO e SCONTI
            Dim ColumnPrezzo As New DataGridViewTextBoxColumn
            Dim ColumnScontoTEXT As New DataGridViewTextBoxColumn
            Dim ColumnSConto1 As New DataGridViewTextBoxColumn
            Dim ColumnSConto2 As New DataGridViewTextBoxColumn

            ' ListinoVisualizzato picks which price list feeds the price and discount columns. If
            ' its text matches none of the six values, these three columns get no DataPropertyName
            ' and stay empty, so MouseUp then reads an empty price.
            If ListinoVisualizzato.Text = "Acquisto" Then
                ColumnPrezzo.DataPropertyName = "PrezzoAcquisto"
                ColumnPrezzo.Name = "PrezzoAcquisto"
                ColumnPrezzo.HeaderText = "Acquisto"
                ColumnScontoTEXT.DataPropertyName = "ScontoAcquistoTEXT"
                ColumnScontoTEXT.Name = "ScontoAcquistoTEXT"
                ColumnSConto1.DataPropertyName = "Sconto1Acquisto"
                ColumnSConto1.Name = "Sconto1Acquisto"
                ColumnSConto2.DataPropertyName = "Sconto2Acquisto"
                ColumnSConto2.Name = "Sconto2Acquisto"
            End If
            If ListinoVisualizzato.Text = "Vendita 1" Then
                ColumnPrezzo.DataPropertyName = "PrezzoVendita1"
                ColumnPrezzo.Name = "PrezzoVendita1"
                ColumnPrezzo.HeaderText = "Vendita 1"
                ColumnScontoTEXT.DataPropertyName = "ScontoVendita1TEXT"
                ColumnScontoTEXT.Name = "ScontoVendita1TEXT"
                ColumnSConto1.DataPropertyName = "Sconto1Vendita1"
                ColumnSConto1.Name = "Sconto1Vendita1"
                ColumnSConto2.DataPropertyName = "Sconto2Vendita1"
                ColumnSConto2.Name = "Sconto2Vendita1"
            End If
            If ListinoVisualizzato.Text = "Vendita 2" Then
                ColumnPrezzo.DataPropertyName = "PrezzoVendita2"
                ColumnPrezzo.Name = "PrezzoVendita2"
                ColumnPrezzo.HeaderText = "Vendita 2"
                ColumnScontoTEXT.DataPropertyName = "ScontoVendita2TEXT"
                ColumnScontoTEXT.Name = "ScontoVendita2TEXT"
                ColumnSConto1.DataPropertyName = "Sconto1Vendita2"
                ColumnSConto1.Name = "Sconto1Vendita2"
                ColumnSConto2.DataPropertyName = "Sconto2Vendita2"
                ColumnSConto2.Name = "Sconto2Vendita2"
            End If
            If ListinoVisualizzato.Text = "Vendita 3" Then
                ColumnPrezzo.DataPropertyName = "PrezzoVendita3"
                ColumnPrezzo.Name = "PrezzoVendita3"
                ColumnPrezzo.HeaderText = "Vendita 3"
                ColumnScontoTEXT.DataPropertyName = "ScontoVendita3TEXT"
                ColumnScontoTEXT.Name = "ScontoVendita3TEXT"
                ColumnSConto1.DataPropertyName = "Sconto1Vendita3"
                ColumnSConto1.Name = "Sconto1Vendita3"
                ColumnSConto2.DataPropertyName = "Sconto2Vendita3"
                ColumnSConto2.Name = "Sconto2Vendita3"
            End If
            If ListinoVisualizzato.Text = "Vendita 4" Then
                ColumnPrezzo.DataPropertyName = "PrezzoVendita4"
                ColumnPrezzo.Name = "PrezzoVendita4"
                ColumnPrezzo.HeaderText = "Vendita 4"
                ColumnScontoTEXT.DataPropertyName = "ScontoVendita4TEXT"
                ColumnScontoTEXT.Name = "ScontoVendita4TEXT"
                ColumnSConto1.DataPropertyName = "Sconto1Vendita4"
                ColumnSConto1.Name = "Sconto1Vendita4"
                ColumnSConto2.DataPropertyName = "Sconto2Vendita4"
                ColumnSConto2.Name = "Sconto2Vendita4"
            End If
            If ListinoVisualizzato.Text = "Vendita 5" Then
                ColumnPrezzo.DataPropertyName = "PrezzoVendita5"
                ColumnPrezzo.Name = "PrezzoVendita5"
                ColumnPrezzo.HeaderText = "Vendita 5"
                ColumnScontoTEXT.DataPropertyName = "ScontoVendita5TEXT"
                ColumnScontoTEXT.Name = "ScontoVendita5TEXT"
                ColumnSConto1.DataPropertyName = "Sconto1Vendita5"
                ColumnSConto1.Name = "Sconto1Vendita5"
                ColumnSConto2.DataPropertyName = "Sconto2Vendita5"
                ColumnSConto2.Name = "Sconto2Vendita5"
            End If

            ' The price column takes its background from the TotaleDistinta control, the same
            ' colour used for the price and button columns of the component grid.
            ColumnPrezzo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnPrezzo.DefaultCellStyle.Format = g_FormatoNumeri
            ColumnPrezzo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            ColumnPrezzo.DefaultCellStyle.BackColor = TotaleDistinta.BackColor
            ColumnPrezzo.Width = 120

            ColumnScontoTEXT.HeaderText = "Sconti"
            ColumnScontoTEXT.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ColumnScontoTEXT.Width = 80

            ColumnSConto1.HeaderText = "Sc.1"
            ColumnSConto1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColumnSConto1.Width = 40
            ColumnSConto2.HeaderText = "Sc.2"
            ColumnSConto2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColumnSConto2.Width = 40

            'PULSANTE AGGIUNGI
            Dim ColumnAggiungi As New DataGridViewButtonColumn
            ' UseColumnTextForButtonValue makes every row's button show this text, because the
            ' column is bound to no field.
            ColumnAggiungi.Text = "Aggiungi  ↑" 'ChrW(8593)
            ColumnAggiungi.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
            ColumnAggiungi.DataPropertyName = ""
            ColumnAggiungi.UseColumnTextForButtonValue = True
            ColumnAggiungi.HeaderText = ""
            ColumnAggiungi.Name = ""
            ColumnAggiungi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColumnAggiungi.Width = 115

            ' This insert order fixes the indexes used elsewhere: 5 is the price, 7 and 8 are the
            ' two discounts, and 9 is the Aggiungi button tested by the cursor and mouse-up
            ' handlers.
            GrigliaArticoli.Columns.Insert(0, ColumnIndice)
            GrigliaArticoli.Columns.Insert(1, ColumnCodice)
            GrigliaArticoli.Columns.Insert(2, ColumnDescrizione)
            GrigliaArticoli.Columns.Insert(3, ColumnUnitàdiMisura)
            GrigliaArticoli.Columns.Insert(4, ColumnQuantità)
            GrigliaArticoli.Columns.Insert(5, ColumnPrezzo)
            GrigliaArticoli.Columns.Insert(6, ColumnScontoTEXT)
            GrigliaArticoli.Columns.Insert(7, ColumnSConto1)
            GrigliaArticoli.Columns.Insert(8, ColumnSConto2)
            GrigliaArticoli.Columns.Insert(9, ColumnAggiungi)

            'Visualizza campi in Griglia
            GrigliaArticoli.DataSource = ds.Tables("TabellaArticoli").DefaultView

        Catch ex As Exception
            ' Any failure in the query or the binding only shows its message. The grid is left
            ' with no columns or with only some of them, and the code below still runs.
            MessageBox.Show(ex.Message)
        Finally

        End Try

        ' The check skips hiding when the Try block ended before all columns were inserted, so a
        ' failed rebuild does not index into columns that are missing. Indice and the two discount
        ' columns are hidden, but MouseUp still reads their values.
        If GrigliaArticoli.ColumnCount > 8 Then
            GrigliaArticoli.Columns(0).Visible = False
            GrigliaArticoli.Columns(7).Visible = False
            GrigliaArticoli.Columns(8).Visible = False
        End If

        ' Turning off header sorting keeps the SQL order and stops the user from reordering rows
        ' by clicking a header.
        For i = 0 To GrigliaArticoli.ColumnCount - 1
            GrigliaArticoli.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaArticoli.Visible = True
        GrigliaArticoli.ClearSelection()

    End Sub

    ''' <summary>
    ''' Resets the cursor that CellMouseMove may have set to a hand when the pointer leaves a cell.
    ''' </summary>
    Private Sub GrigliaArticoli_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaArticoli.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows a hand only over column 9, the Aggiungi button. Row headers report column -1, so they
    ''' get the default cursor.
    ''' </summary>
    Private Sub GrigliaArticoli_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaArticoli.CellMouseMove
        'Gestione cursore per i link
        If e.ColumnIndex = 9 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.Click

    End Sub

    ''' <summary>
    ''' Reads the clicked article's values and, when the Aggiungi button was released on, merges it
    ''' into the component grid. A row already there gains 1 in quantity; otherwise a new row with
    ''' quantity 1 is added. The discounted price and the price-list name are written each time.
    ''' </summary>
    Private Sub GrigliaArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaArticoli.MouseUp
        Dim Aggiunto As Boolean = False

        ' Error trapping is switched off again right after the row-index check.
        On Error Resume Next
        If GrigliaArticoli.CurrentRow.Index = -1 Then Exit Sub
        On Error GoTo 0

        Dim Ix, CodicePadre, DescrizionePadre As String
        With GrigliaArticoli
            ' FormattedValue returns the text as displayed, so Ix, code and description are
            ' strings. Ix comes from the hidden Indice column and becomes the key that matches
            ' component rows.
            Ix = .Rows(.CurrentRow.Index).Cells("Indice").FormattedValue
            CodicePadre = .Rows(.CurrentRow.Index).Cells("Codice").FormattedValue
            DescrizionePadre = .Rows(.CurrentRow.Index).Cells("Descrizione").FormattedValue
        End With

        Dim UM As String = GrigliaArticoli.Rows.Item(GrigliaArticoli.CurrentRow.Index).Cells("UM").FormattedValue

        ' Columns 7 and 8 are the hidden Sc.1 and Sc.2 columns of whichever price list is shown.
        Dim Sconto1 As String = GrigliaArticoli.Rows.Item(GrigliaArticoli.CurrentRow.Index).Cells(7).FormattedValue
        Dim Sconto2 As String = GrigliaArticoli.Rows.Item(GrigliaArticoli.CurrentRow.Index).Cells(8).FormattedValue
        Dim Sconto As String
        ' The price in column 5 and the two discounts are turned into numbers by ConvertiInNumero
        ' and passed to CalcolaSconto. The result is formatted with g_DecimaliPrezzo, and this
        ' text is what gets stored in the component grid.
        Sconto = FormatNumber(CalcolaSconto(ConvertiInNumero(GrigliaArticoli.Rows.Item(GrigliaArticoli.CurrentRow.Index).Cells(5).FormattedValue), ConvertiInNumero(Sconto1), ConvertiInNumero(Sconto2)), g_DecimaliPrezzo)

        ' CurrentCellAddress gives X as the column index and Y as the row index, which the hit
        ' test below compares against.
        Dim Pos As Point = GrigliaArticoli.CurrentCellAddress
        Dim Hit As DataGridView.HitTestInfo = If(e Is Nothing, Nothing, GrigliaArticoli.HitTest(e.X, e.Y))
        ' This handler runs on every mouse-up in the grid, so the reads above happen for any
        ' click. Only column 9, the Aggiungi button, adds a component, when the mouse is released
        ' on it; a call with no mouse data goes by the current cell.
        If Pos.X = 9 AndAlso (Hit Is Nothing OrElse (Hit.Type = DataGridViewHitTestType.Cell AndAlso Hit.ColumnIndex = 9 AndAlso Hit.RowIndex = Pos.Y)) Then
            Dim Riga As Integer
            ' The loop does not stop at the first match, so every component row whose hidden
            ' IndiceArticolo equals Ix is updated. The values are compared as the cells hold them.
            For Riga = 0 To GrigliaComponenti.RowCount - 1
                If GrigliaComponenti.Rows(Riga).Cells(1).Value = Ix Then
                    ' Every cell of the matching row is written again, so its code, description,
                    ' unit, price and price list take the article's current values, not the ones
                    ' stored when the row was first added.
                    GrigliaComponenti.Rows(Riga).Cells(0).Value = ""
                    GrigliaComponenti.Rows(Riga).Cells(1).Value = Ix
                    GrigliaComponenti.Rows(Riga).Cells(2).Value = CodicePadre
                    GrigliaComponenti.Rows(Riga).Cells(3).Value = DescrizionePadre
                    GrigliaComponenti.Rows(Riga).Cells(4).Value = UM
                    ' An empty cell reads as 0, so a quantity of 2,5 becomes 3,5 and an empty one
                    ' becomes 1.
                    GrigliaComponenti.Rows(Riga).Cells(5).Value = ConvertiInNumero(GrigliaComponenti.Rows(Riga).Cells(5).FormattedValue) + 1
                    ' A zero discounted price leaves the price cell empty instead of showing a
                    ' formatted zero.
                    If ConvertiInNumero(Sconto) = 0 Then
                        GrigliaComponenti.Rows(Riga).Cells(7).Value = ""
                    Else
                        GrigliaComponenti.Rows(Riga).Cells(7).Value = Sconto
                    End If
                    ' Column 8 of the component grid records which price list the price came from,
                    ' as the text of ListinoVisualizzato.
                    GrigliaComponenti.Rows(Riga).Cells(8).Value = ListinoVisualizzato.Text
                    Aggiunto = True
                End If
            Next
            ' No matching row was found, so a new row is appended and filled at index RowCount -
            ' 1.
            If Aggiunto = False Then
                GrigliaComponenti.Rows.Add(1)
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(0).Value = ""
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(1).Value = Ix
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(2).Value = CodicePadre
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(3).Value = DescrizionePadre
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(4).Value = UM
                ' The new row's quantity cell holds no value, Val reads that as 0, and the
                ' quantity starts at 1.
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(5).Value = Val(GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(5).Value) + 1
                If ConvertiInNumero(Sconto) = 0 Then
                    GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(7).Value = ""
                Else
                    GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(7).Value = Sconto
                End If
                GrigliaComponenti.Rows(GrigliaComponenti.RowCount - 1).Cells(8).Value = ListinoVisualizzato.Text
            End If
            ' Modificato is set only when a component was actually added or increased, not on
            ' other clicks.
            Modificato = True
        End If

        ' The total is recomputed and both selections are cleared on every mouse-up, including
        ' clicks that added nothing.
        CalcolaTotaleArticoloComposto()
        GrigliaArticoli.ClearSelection()
        GrigliaComponenti.ClearSelection()
    End Sub

#End Region


#Region "GRIGLIA COMPONENTI"

    ''' <summary>
    ''' Rebuilds the component grid's sixteen columns. None has a DataPropertyName, so rows exist
    ''' only as code adds them, as GrigliaArticoli_MouseUp does. Its cell writes by index 1 to 8
    ''' rely on the order inserted below.
    ''' </summary>
    Public Sub AggiornaGrigliaComponenti()

        GrigliaComponenti.Visible = False
        ' As in the article grid, the binding is cleared before RowCount is set. The current cell
        ' is cleared before the columns are removed.
        GrigliaComponenti.DataSource = Nothing
        GrigliaComponenti.RowCount = 1
        GrigliaComponenti.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaComponenti.ColumnCount = 0
        GrigliaComponenti.Refresh()

        'INDICE
        Dim ColumnIndice As New DataGridViewTextBoxColumn
        ColumnIndice.HeaderText = "Indice"
        ColumnIndice.Width = 50

        'INDICE ARTICOLO
        Dim ColumnIndiceArticolo As New DataGridViewTextBoxColumn
        ColumnIndiceArticolo.HeaderText = "IndiceArticolo"
        ColumnIndiceArticolo.Width = 50

        'CODICE
        Dim ColumnCodice As New DataGridViewTextBoxColumn
        ColumnCodice.HeaderText = "Codice"
        ColumnCodice.Width = 120
        ' The selection colours equal the normal ones, so selected cells in these columns look
        ' unselected.
        ColumnCodice.DefaultCellStyle.SelectionBackColor = Color.White
        ColumnCodice.DefaultCellStyle.SelectionForeColor = Color.Black

        'DESCRIZIONE
        Dim ColumnDescrizione As New DataGridViewTextBoxColumn
        ColumnDescrizione.HeaderText = "Descrizione"
        ColumnDescrizione.Width = 420
        ColumnDescrizione.DefaultCellStyle.SelectionBackColor = Color.White
        ColumnDescrizione.DefaultCellStyle.SelectionForeColor = Color.Black
        ColumnDescrizione.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' UNITA DI MISURA
        Dim ColumnUnitàdiMisura As New DataGridViewTextBoxColumn
        ColumnUnitàdiMisura.HeaderText = "UM"
        ColumnUnitàdiMisura.Width = 50
        ColumnUnitàdiMisura.DefaultCellStyle.SelectionBackColor = Color.White
        ColumnUnitàdiMisura.DefaultCellStyle.SelectionForeColor = Color.Black

        'QUANTITA
        Dim ColumnQuantità As New DataGridViewTextBoxColumn
        ColumnQuantità.HeaderText = "Q.tà"
        ColumnQuantità.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnQuantità.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColumnQuantità.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
        ColumnQuantità.DefaultCellStyle.SelectionForeColor = Color.Black
        ColumnQuantità.DefaultCellStyle.Format = g_FormatoQta
        ColumnQuantità.Width = 80

        'MODIFICA QUANTITA
        ColumnModificaQuantita.Text = "«"
        ColumnModificaQuantita.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColumnModificaQuantita.DataPropertyName = ""
        ColumnModificaQuantita.UseColumnTextForButtonValue = True
        ColumnModificaQuantita.HeaderText = ""
        ColumnModificaQuantita.Name = ""
        ColumnModificaQuantita.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnModificaQuantita.DefaultCellStyle.BackColor = TotaleDistinta.BackColor
        ColumnModificaQuantita.Width = 25

        'PREZZO MANUALE
        ColumnPrezzoAcquisto.HeaderText = "Prezzo Imp. Un."
        ColumnPrezzoAcquisto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnPrezzoAcquisto.DefaultCellStyle.Format = g_FormatoNumeri
        ColumnPrezzoAcquisto.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColumnPrezzoAcquisto.DefaultCellStyle.BackColor = TotaleDistinta.BackColor
        ColumnPrezzoAcquisto.DefaultCellStyle.SelectionBackColor = TotaleDistinta.BackColor
        ColumnPrezzoAcquisto.DefaultCellStyle.SelectionForeColor = Color.Black
        ' The "Manuali" price mode gets a wider price column, 160 instead of 120.
        If TipologiaPrezziDistinta.Text = "Manuali" Then
            ColumnPrezzoAcquisto.Width = 160
        Else
            ColumnPrezzoAcquisto.Width = 120
        End If

        'MULTILISTINO
        ColumnListino.HeaderText = "Listino"
        ColumnListino.Width = 65
        ColumnListino.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnListino.DefaultCellStyle.SelectionBackColor = Color.White
        ColumnListino.DefaultCellStyle.SelectionForeColor = Color.Black


        'PULSANTE MODIFICA PREZZO
        ColumnModificaPrezzo.Text = "«"
        ColumnModificaPrezzo.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColumnModificaPrezzo.DataPropertyName = ""
        ColumnModificaPrezzo.UseColumnTextForButtonValue = True
        ColumnModificaPrezzo.HeaderText = ""
        ColumnModificaPrezzo.Name = ""
        ColumnModificaPrezzo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnModificaPrezzo.DefaultCellStyle.BackColor = TotaleDistinta.BackColor
        ColumnModificaPrezzo.Width = 25

        'PULSANTE +
        Dim ColumnPiu As New DataGridViewButtonColumn
        ColumnPiu.Text = "+"
        ColumnPiu.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColumnPiu.DataPropertyName = ""
        ColumnPiu.UseColumnTextForButtonValue = True
        ColumnPiu.HeaderText = ""
        ColumnPiu.Name = ""
        ColumnPiu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnPiu.Width = 25

        'PULSANTE - 
        Dim ColumnMeno As New DataGridViewButtonColumn
        ColumnMeno.Text = "-"
        ColumnMeno.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColumnMeno.DataPropertyName = ""
        ColumnMeno.UseColumnTextForButtonValue = True
        ColumnMeno.HeaderText = ""
        ColumnMeno.Name = ""
        ColumnMeno.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnMeno.Width = 25

        'PULSANTE PER IMMAGINE
        Dim ColumnImmagine As New DataGridViewImageColumn()
        ' The image column shows the image of the PulsantePerImmagine control in every row.
        ColumnImmagine.Image = PulsantePerImmagine.Image
        ColumnImmagine.DataPropertyName = ""
        ColumnImmagine.HeaderText = ""
        ColumnImmagine.Name = ""
        ColumnImmagine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnImmagine.Width = 30

        'PULSANTE SU
        Dim ColumnSu As New DataGridViewButtonColumn
        ColumnSu.Text = "↑" 'ChrW(8593)
        ColumnSu.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColumnSu.DataPropertyName = ""
        ColumnSu.UseColumnTextForButtonValue = True
        ColumnSu.HeaderText = ""
        ColumnSu.Name = ""
        ColumnSu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnSu.Width = 25

        'PULSANTE GIU 
        Dim ColumnGiu As New DataGridViewButtonColumn
        ColumnGiu.Text = "↓" 'ChrW(8595)
        ColumnGiu.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ColumnGiu.DataPropertyName = ""
        ColumnGiu.UseColumnTextForButtonValue = True
        ColumnGiu.HeaderText = ""
        ColumnGiu.Name = ""
        ColumnGiu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColumnGiu.Width = 25

        'ORDINE
        Dim ColumnOrdine As New DataGridViewTextBoxColumn
        ColumnOrdine.HeaderText = "Ordinamento"
        ColumnOrdine.Width = 100

        ' Positions matter: 1 is the article key matched in MouseUp, 5 is the quantity, 7 the
        ' price and 8 the price list. The clickable columns are 6, 9, 10, 11, 12, 13 and 14, and
        ' CellMouseMove lists them by number.
        GrigliaComponenti.Columns.Insert(0, ColumnIndice)
        GrigliaComponenti.Columns.Insert(1, ColumnIndiceArticolo)
        GrigliaComponenti.Columns.Insert(2, ColumnCodice)
        GrigliaComponenti.Columns.Insert(3, ColumnDescrizione)
        GrigliaComponenti.Columns.Insert(4, ColumnUnitàdiMisura)
        GrigliaComponenti.Columns.Insert(5, ColumnQuantità)
        GrigliaComponenti.Columns.Insert(6, ColumnModificaQuantita)
        GrigliaComponenti.Columns.Insert(7, ColumnPrezzoAcquisto)
        GrigliaComponenti.Columns.Insert(8, ColumnListino)
        GrigliaComponenti.Columns.Insert(9, ColumnModificaPrezzo)
        GrigliaComponenti.Columns.Insert(10, ColumnPiu)
        GrigliaComponenti.Columns.Insert(11, ColumnMeno)
        GrigliaComponenti.Columns.Insert(12, ColumnImmagine)
        GrigliaComponenti.Columns.Insert(13, ColumnSu)
        GrigliaComponenti.Columns.Insert(14, ColumnGiu)
        GrigliaComponenti.Columns.Insert(15, ColumnOrdine)

        ' The two indexes and the Ordinamento column stay in the rows for code to use but are
        ' hidden from the user.
        GrigliaComponenti.Columns(0).Visible = False
        GrigliaComponenti.Columns(1).Visible = False
        GrigliaComponenti.Columns(15).Visible = False

        Dim k As Integer
        ' With header sorting off, the row order stays the one set by code, where the up and down
        ' button columns sit.
        For k = 0 To GrigliaComponenti.ColumnCount - 1
            GrigliaComponenti.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaComponenti.Visible = True
        GrigliaComponenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Restores the default cursor after CellMouseMove may have shown a hand.
    ''' </summary>
    Private Sub GrigliaComponenti_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaComponenti.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A hand appears over the quantity and price edit buttons, the plus and minus buttons, the
    ''' image column and the up and down buttons, matching their insert positions. Text columns keep
    ''' the default cursor.
    ''' </summary>
    Private Sub GrigliaComponenti_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaComponenti.CellMouseMove
        'GESTIONE CURSORE SUI LINK
        If e.ColumnIndex = 6 Or e.ColumnIndex = 9 Or e.ColumnIndex = 10 Or e.ColumnIndex = 11 Or e.ColumnIndex = 12 Or e.ColumnIndex = 13 Or e.ColumnIndex = 14 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaComponenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaComponenti.Click

    End Sub

#End Region

End Class
