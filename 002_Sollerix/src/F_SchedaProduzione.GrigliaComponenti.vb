' Manages the production-sheet form's header fields and its components grid: deleting a sheet with
' everything tied to it, picking and normalising dates, resolving the article to produce, and
' rebuilding the grid from the database. Deletion and the grid rebuild both key on
' Val(Indice.Text), so a value of 0 means no saved sheet. The grid's columns are placed at fixed
' positions and read back by position, so the insertion order in AggiornaGrigliaComponenti is a
' contract with the delete loop. The date pickers exchange values with F_Calendario through
' g_DataSelezionata. Edit handlers set Modificato = True, and the delete path resets it after
' clearing the form.
Imports System.Data.OleDb

Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the current sheet in a fixed order: the header row, then its component rows, then
    ''' (conditionally) stock movements, balances and lot. Balances are recalculated only after the
    ''' movements are deleted, so AggiornaSaldoArticolo sees the stock without this sheet. The grid
    ''' is read before PulisciCampi and AggiornaGrigliaComponenti run, because those reset the form
    ''' and reload the grid.
    ''' </summary>
    Private Sub CancellaSchedaProduzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaSchedaProduzione.Click

        Dim Comando As New OleDbCommand
        Dim i As Integer

        ' Val returns 0 for empty or non-numeric text, so a sheet that was never saved stops here
        ' with an error message; "37" gives 37 and passes.
        If Val(Indice.Text) = 0 Then
            MsgBox("Nessuna scheda di produzione da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Answering No leaves the database and the form untouched.
        If MsgBox("Attenzione, cancellare la scheda di produzione: N° " & NumeroSchedaProduzione.Text & " del " & DataSchedaProduzione.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The key comes from Val, so the statement always carries a number; Indice "37" yields
        ' WHERE indice = 37.
        g_Comando = "DELETE FROM TabellaSchedaProduzione WHERE indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Component rows are linked to the sheet through IndiceAssociatoSchedaProduzione. The grid
        ' still shows them, and the loop below reads them after they are gone from the table.
        g_Comando = "DELETE FROM TabellaAssociataSchedaProduzione WHERE IndiceAssociatoSchedaProduzione = " & Val(Indice.Text) & ""
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' And binds tighter than Or, so this means (InfoProduzione visible And status "Produzione
        ' Effettuata") Or g_GestioneImpegnato. With g_GestioneImpegnato True, the block runs
        ' whatever the panel or status; with it False, both of the other conditions must hold.
        If InfoProduzione.Visible And StatoSchedaProduzione.Text = "Produzione Effettuata" Or g_GestioneImpegnato = True Then

            ' Movements are matched on both the sheet index and the document code, so movements of
            ' other document kinds that happen to share the same index number stay in place.
            g_Comando = "DELETE from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceSchedaProduzione.Text) & "' "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Cells(3) is the CodiceArticolo column as inserted by AggiornaGrigliaComponenti;
            ' FormattedValue gives its displayed text. Each component's balance in warehouse
            ' CodiceMagazzino is recomputed now that its movements are deleted.
            For i = 0 To GrigliaComponenti.RowCount - 1
                AggiornaSaldoArticolo(GrigliaComponenti.Rows(i).Cells(3).FormattedValue, CodiceMagazzino.Text)
            Next

            ' The produced article's balance is recomputed too, after the component balances.
            AggiornaSaldoArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), CodiceMagazzino.Text)

            ' Trim keeps a blank or whitespace-only lot number from issuing a DELETE on lot "".
            If Trim(NumeroLotto.Text) <> "" Then
                g_Comando = "DELETE FROM TabellaLotti WHERE NumeroLotto = '" & ConvertiInStringa(NumeroLotto.Text) & "'"
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

        End If

        SchedaCancellata = True

        CancellaAllegati()

        ' The log text uses the number and date still in the fields, so this must run before
        ' PulisciCampi.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione scheda produzione (n° " & NumeroSchedaProduzione.Text & " del " & DataSchedaProduzione.Text & ")", False)
        End If

        ' Modificato is reset after PulisciCampi and the grid reload, since any text changes made
        ' there fire the TextChanged handlers below, which set it True.
        PulisciCampi()
        AggiornaGrigliaComponenti()
        F_MsgBox.ShowDialog()
        Modificato = False
        DataRiferimento.Focus()

    End Sub

    ''' <summary>
    ''' Seeds g_DataSelezionata with the current text and opens the calendar modally; an empty
    ''' result means no date was picked and the field keeps its value. Errors in this block are
    ''' ignored.
    ''' </summary>
    Private Sub DataSchedaProduzione_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataSchedaProduzione.DoubleClick

        On Error Resume Next

        g_DataSelezionata = DataSchedaProduzione.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataSchedaProduzione.Text = g_DataSelezionata
        End If

        On Error GoTo 0

    End Sub

    Private Sub DataSchedaProduzione_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataSchedaProduzione.LostFocus
        ' The sheet date is normalised through ConvertiInData; if IsDateCris still rejects it, the
        ' field falls back to today, so it is never left empty or invalid.
        DataSchedaProduzione.Text = ConvertiInData(DataSchedaProduzione.Text)
        If IsDateCris(DataSchedaProduzione.Text) = False Then DataSchedaProduzione.Text = Date.Now.Date
    End Sub

    Private Sub DataRiferimento_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimento.DoubleClick

        On Error Resume Next

        ' Same calendar exchange as the sheet date; focus moves on to the article code only when a
        ' date was actually chosen.
        g_DataSelezionata = DataRiferimento.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataRiferimento.Text = g_DataSelezionata
            CodiceArticoloDaProdurre.Focus()
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Enter (13) moves on to the article code. e.Handled is True only for Enter, so that key is
    ''' swallowed while every other key reaches the box normally.
    ''' </summary>
    Private Sub DataRiferimento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataRiferimento.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                CodiceArticoloDaProdurre.Focus()
        End Select
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub DataRiferimento_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimento.LostFocus
        DataRiferimento.Text = ConvertiInData(DataRiferimento.Text)
        ' Unlike the sheet date, an invalid reference date is cleared to empty rather than
        ' replaced with today.
        If IsDateCris(DataRiferimento.Text) = False Then DataRiferimento.Text = ""
    End Sub

    ''' <summary>
    ''' This and the other TextChanged handlers only mark unsaved edits. Programmatic text changes,
    ''' such as those in CaricaArticoloDaProdurre, set the flag as well.
    ''' </summary>
    Private Sub Annotazioni_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annotazioni.TextChanged
        Modificato = True
    End Sub

    Private Sub NumeroSchedaProduzione_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumeroSchedaProduzione.TextChanged
        Modificato = True
    End Sub

    Private Sub DataSchedaProduzione_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataSchedaProduzione.TextChanged
        Modificato = True
    End Sub

    Private Sub DataRiferimento_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataRiferimento.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Requires a code before lookup; on success, focus moves on to the quantity field.
    ''' </summary>
    Public Sub AggiornaArticoloDaProdurre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaArticoloDaProdurre.Click

        If CodiceArticoloDaProdurre.Text = "" Then
            MsgBox("Inserire il codice dell'articolo da produrre!", MsgBoxStyle.Critical)
            CodiceArticoloDaProdurre.Focus()
            Return
        End If

        CaricaArticoloDaProdurre()
        QuantitaArticoloDaProdurre.Focus()

    End Sub

    Private Sub CodiceArticoloDaProdurre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CodiceArticoloDaProdurre.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Accepts the typed text first as an article code, then as a barcode converted through
    ''' InserisciCodiceSeEsisteCodiceABarre. Only articles whose Tipologia is
    ''' "ArticoloCompostoProduzione" are kept; anything else clears index, code and description. For
    ''' example, a barcode fails the first check, is converted to its code, and passes the second.
    ''' The code is replaced with the stored code before the description is looked up with it.
    ''' </summary>
    Public Sub CaricaArticoloDaProdurre()
        If CodiceArticoloDaProdurre.Text <> "" Then
            If TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Tipologia") = "ArticoloCompostoProduzione" Then
                IndiceArticoloDaProdurre.Text = TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Indice")
                CodiceArticoloDaProdurre.Text = TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Codice")
                DescrizioneArticoloDaProdurre.Text = TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Descrizione")
                Return
            End If
            CodiceArticoloDaProdurre.Text = InserisciCodiceSeEsisteCodiceABarre(CodiceArticoloDaProdurre.Text)
            If TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Tipologia") = "ArticoloCompostoProduzione" Then
                IndiceArticoloDaProdurre.Text = TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Indice")
                CodiceArticoloDaProdurre.Text = TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Codice")
                DescrizioneArticoloDaProdurre.Text = TrovaDatiArticolo(CodiceArticoloDaProdurre.Text, "Descrizione")
            Else
                IndiceArticoloDaProdurre.Text = ""
                CodiceArticoloDaProdurre.Text = ""
                DescrizioneArticoloDaProdurre.Text = ""
            End If
        Else
            IndiceArticoloDaProdurre.Text = ""
            CodiceArticoloDaProdurre.Text = ""
            DescrizioneArticoloDaProdurre.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Turns a typed '.' (46) into ',' (44), so the quantity is always typed with a comma as
    ''' decimal separator.
    ''' </summary>
    Private Sub QuantitaArticoloDaProdurre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantitaArticoloDaProdurre.KeyPress
        Select Case Asc(e.KeyChar)
            Case 46 'Punto
                e.KeyChar = Chr(44)
        End Select
    End Sub

    Private Sub QuantitaArticoloDaProdurre_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles QuantitaArticoloDaProdurre.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Rebuilds the components grid. It hides and unbinds the grid, drops all rows and columns,
    ''' loads the sheet's component rows ordered by Indice, recreates 17 columns at fixed positions
    ''' and binds them. After the Try it disables sorting, shows the grid, recomputes the production
    ''' cost, colours unavailable quantities and clears the selection. These steps run even when
    ''' loading failed.
    ''' </summary>
    Public Sub AggiornaGrigliaComponenti()

        GrigliaComponenti.Visible = False
        GrigliaComponenti.DataSource = Nothing
        GrigliaComponenti.RowCount = 1
        ' No current cell while the columns go: under Mono removing the column of the current cell
        ' moves it and reads the removed cell.
        GrigliaComponenti.CurrentCell = Nothing
        GrigliaComponenti.ColumnCount = 0
        GrigliaComponenti.Refresh()

        ' With auto-generation off, binding the SELECT * result adds no extra columns; only the
        ' columns defined below appear, each filled through its DataPropertyName.
        GrigliaComponenti.AutoGenerateColumns = False

        Dim Sql As String
        Dim Dati As DataSet
        Dim Tabella As OleDbDataAdapter

        Try

            'Carica Elenco Componenti Associati
            Sql = "Select * From TabellaAssociataSchedaProduzione WHERE IndiceAssociatoSchedaProduzione = " & Val(Indice.Text) & " ORDER BY Indice "
            Dati = New DataSet
            Tabella = New OleDbDataAdapter(Sql, ConnessioneDB)
            Tabella.Fill(Dati, "TabellaAssociataSchedaProduzione")

            'Impostazione delle colonne della GrigliaComponenti
            Dim Colonna4 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna4.DataPropertyName = "Indice"
            Colonna4.HeaderText = "Indice"
            Colonna4.Name = "Indice"
            Colonna4.Width = 50

            Dim Colonna12 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna12.DataPropertyName = "IndiceAssociatoSchedaProduzione"
            Colonna12.HeaderText = "IndiceAssociatoSchedaProduzione"
            Colonna12.Name = "IndiceAssociatoSchedaProduzione"
            Colonna12.Width = 50

            Dim Colonna1 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna1.DataPropertyName = "IndiceArticolo"
            Colonna1.HeaderText = "IndiceArticolo"
            Colonna1.Name = "IndiceArticolo"
            Colonna1.Width = 50

            Dim Colonna5 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna5.DataPropertyName = "CodiceArticolo"
            Colonna5.HeaderText = "Codice"
            Colonna5.Name = "CodiceArticolo"
            Colonna5.Width = 120

            Dim Colonna6 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna6.DataPropertyName = "DescrizioneArticolo"
            Colonna6.HeaderText = "Descrizione"
            Colonna6.Name = "DescrizioneArticolo"
            Colonna6.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim Colonna17 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna17.DataPropertyName = "UMArticolo"
            Colonna17.HeaderText = "UM"
            Colonna17.Name = "UMArticolo"
            Colonna17.Width = 40

            Dim Colonna19 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna19.DataPropertyName = "QuantitaArticolo"
            Colonna19.HeaderText = "Q.tà"
            Colonna19.Name = "QuantitaArticolo"
            Colonna19.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna19.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Colonna19.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            Colonna19.DefaultCellStyle.Format = g_FormatoQta
            Colonna19.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            Colonna19.Width = 60

            Dim Colonna21 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna21.DataPropertyName = "TotaleQuantitaArticolo"
            Colonna21.HeaderText = "Tot. Q.tà"
            Colonna21.Name = "TotaleQuantitaArticolo"
            Colonna21.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna21.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Colonna21.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            Colonna21.DefaultCellStyle.Format = g_FormatoQta
            Colonna21.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Colonna21.Width = 60

            Dim Colonna20 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna20.DataPropertyName = "PrezzoAcquistoArticolo"
            Colonna20.HeaderText = "Prezzo Acq."
            Colonna20.Name = "PrezzoAcquistoArticolo"
            Colonna20.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The quoted " €" is literal text in the format string, so prices show the number
            ' followed by the euro sign.
            Colonna20.DefaultCellStyle.Format = g_FormatoNumeri & " €"
            Colonna20.DefaultCellStyle.BackColor = NumeroSchedaProduzione.BackColor
            Colonna20.DefaultCellStyle.SelectionBackColor = NumeroSchedaProduzione.BackColor
            Colonna20.Width = 90

            Dim Colonna18 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna18.DataPropertyName = "PrezzoArticolo"
            Colonna18.HeaderText = "Prezzo"
            Colonna18.Name = "PrezzoArticolo"
            Colonna18.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna18.DefaultCellStyle.Format = g_FormatoNumeri & " €"
            Colonna18.DefaultCellStyle.BackColor = NumeroSchedaProduzione.BackColor
            Colonna18.DefaultCellStyle.SelectionBackColor = NumeroSchedaProduzione.BackColor
            Colonna18.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            Colonna18.Width = 90

            Dim Colonna10 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna10.DataPropertyName = "CodiceIvaArticolo"
            Colonna10.HeaderText = "C.I."
            Colonna10.Name = "CodiceIvaArticolo"
            Colonna10.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna10.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            Colonna10.Width = 40

            Dim Colonna9 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna9.DataPropertyName = "Giacenza"
            ' Same Giacenza field either way; only the header changes to show availability when
            ' g_GestioneImpegnato is on.
            If g_GestioneImpegnato = True Then
                Colonna9.HeaderText = "Dispon."
            Else
                Colonna9.HeaderText = "Giacenza"
            End If
            Colonna9.Name = "Giacenza"
            Colonna9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna9.DefaultCellStyle.Format = g_FormatoQta
            Colonna9.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Colonna9.DefaultCellStyle.ForeColor = Color.Gray
            Colonna9.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            Colonna9.DefaultCellStyle.SelectionForeColor = Color.Gray
            Colonna9.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            Colonna9.Width = 70

            Dim Colonna22 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna22.DataPropertyName = "NumeroLottoOK"
            Colonna22.HeaderText = "Lotto"
            Colonna22.Name = "NumeroLottoOK"
            Colonna22.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna22.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            Colonna22.Width = 70

            Dim Colonna23 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna23.DataPropertyName = "ScadenzaLottoOK"
            Colonna23.HeaderText = "Data"
            Colonna23.Name = "ScadenzaLottoOK"
            Colonna23.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Colonna23.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            Colonna23.Width = 70

            ' UseColumnTextForButtonValue makes every row show the same caption instead of bound
            ' data. Both button columns have an empty Name, so they can be reached only by
            ' position, 14 and 15.
            Dim btnAL As New DataGridViewButtonColumn
            btnAL.Text = "« Ins."
            btnAL.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            btnAL.DataPropertyName = ""
            btnAL.UseColumnTextForButtonValue = True
            btnAL.HeaderText = ""
            btnAL.Name = ""
            btnAL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            btnAL.Width = 50

            Dim btnDL As New DataGridViewButtonColumn
            btnDL.Text = "Canc."
            btnDL.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            btnDL.DataPropertyName = ""
            btnDL.UseColumnTextForButtonValue = True
            btnDL.HeaderText = ""
            btnDL.Name = ""
            btnDL.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            btnDL.Width = 45

            Dim Colonna25 As New System.Windows.Forms.DataGridViewTextBoxColumn
            Colonna25.DataPropertyName = "ArticoloNonMovimentaMagazzino"
            Colonna25.HeaderText = "ArticoloNonMovimentaMagazzino"
            Colonna25.Name = "ArticoloNonMovimentaMagazzino"
            Colonna25.Width = 100

            ' These positions are relied on elsewhere: 3 is CodiceArticolo, read by the delete
            ' loop, and the Visible settings below address columns by number. Inserting or
            ' reordering a column shifts every later index.
            GrigliaComponenti.Columns.Insert(0, Colonna4)
            GrigliaComponenti.Columns.Insert(1, Colonna12)
            GrigliaComponenti.Columns.Insert(2, Colonna1)
            GrigliaComponenti.Columns.Insert(3, Colonna5)
            GrigliaComponenti.Columns.Insert(4, Colonna6)
            GrigliaComponenti.Columns.Insert(5, Colonna17)
            GrigliaComponenti.Columns.Insert(6, Colonna19)
            GrigliaComponenti.Columns.Insert(7, Colonna21)
            GrigliaComponenti.Columns.Insert(8, Colonna20)
            GrigliaComponenti.Columns.Insert(9, Colonna18)
            GrigliaComponenti.Columns.Insert(10, Colonna10)
            GrigliaComponenti.Columns.Insert(11, Colonna9)
            GrigliaComponenti.Columns.Insert(12, Colonna22)
            GrigliaComponenti.Columns.Insert(13, Colonna23)
            GrigliaComponenti.Columns.Insert(14, btnAL)
            GrigliaComponenti.Columns.Insert(15, btnDL)
            GrigliaComponenti.Columns.Insert(16, Colonna25)

            ' Index and key columns 0 to 2, the tax code column 10 and the stock-movement flag
            ' column 16 stay hidden but remain readable from code.
            GrigliaComponenti.Columns(0).Visible = False
            GrigliaComponenti.Columns(1).Visible = False
            GrigliaComponenti.Columns(2).Visible = False

            GrigliaComponenti.Columns(10).Visible = False
            GrigliaComponenti.Columns(16).Visible = False

            ' Without lot management, the lot and date columns and both buttons are hidden, and
            ' the description column gets Width 475.
            If GroupBoxLotto.Visible = False Then
                GrigliaComponenti.Columns(12).Visible = False
                GrigliaComponenti.Columns(13).Visible = False
                GrigliaComponenti.Columns(14).Visible = False
                GrigliaComponenti.Columns(15).Visible = False
                Colonna6.Width = 475
            End If

            'Carica Griglia Composizioni
            GrigliaComponenti.DataSource = Dati.Tables("TabellaAssociataSchedaProduzione").DefaultView

        Catch vExcept As Exception
            MessageBox.Show(vExcept.Message)
        Finally
        End Try

        Dim i As Integer

        ' Every column is made non-sortable, so header clicks cannot reorder rows away from the
        ' Indice order of the query.
        For i = 0 To GrigliaComponenti.ColumnCount - 1
            GrigliaComponenti.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaComponenti.Visible = True

        ' FormatNumber uses g_DecimaliValuta decimals in the current culture's format; for
        ' example, 12.5 with 2 decimals shows as 12.50 (12,50 with a comma separator) followed by
        ' " €".
        CostoProduzione.Text = FormatNumber(CalcolaCostoProduzioneArticolo(), g_DecimaliValuta) & " €"

        ' Colouring runs after binding, since it works on the loaded rows.
        ColoraQuantitaArticoliNonDisponibili()

        GrigliaComponenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Any click on cell content, including the two button columns, drops the selection so no row
    ''' stays highlighted.
    ''' </summary>
    Private Sub GrigliaComponenti_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaComponenti.CellContentClick
        GrigliaComponenti.ClearSelection()
    End Sub

End Class
