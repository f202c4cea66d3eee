Partial Public Class F_PrimaNota
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the form, then looks up Indice.Text in TabellaPrimaNota to pick UPDATE (the row
    ''' exists and the user confirms) or INSERT (no row found). It runs the statement, writes a log
    ''' entry, reloads the grid and clears the fields. The SQL text is built in the shared
    ''' g_Comando.
    ''' </summary>
    Private Sub Inserisci_Click(sender As System.Object, e As System.EventArgs) Handles Inserisci.Click

        Dim ComandoSql As New OleDb.OleDbCommand
        Dim Inserimento As Boolean
        Dim DR As OleDb.OleDbDataReader

        ' An invalid date stops the save before any database access, and focus returns to the date
        ' box.
        If FunzioniGenerali.IsDateCris(Data.Text) = False Then
            MsgBox("Attenzione valorizzare la data in modo corretto!", MsgBoxStyle.Critical)
            Data.Focus()
            Return
        End If

        ' A movement is rejected only when both the income and the expense fields convert to 0; a
        ' single non-zero amount is enough.
        If FunzioniGenerali.ConvertiInNumero(Entrate.Text) = 0 And FunzioniGenerali.ConvertiInNumero(Uscite.Text) = 0 Then
            MsgBox("Attenzione non è possibile inserire un movimento senza valorizzare l'importo di entrata o uscita!", MsgBoxStyle.Critical)
            Entrate.Focus()
            Return
        End If

        ' Val gives 0 for an empty or non-numeric index. With no movement selected, the lookup
        ' searches for Indice 0, so the INSERT branch is taken unless such a row exists.
        g_Comando = "Select Indice FROM TabellaPrimaNota " & _
        "where indice = " & Val(Indice.Text) & " "

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        ' The reader stays open while the new SQL text is built. It is closed just before the
        ' write runs on the same command and connection.
        DR = ComandoSql.ExecuteReader

        If DR.HasRows = True Then

            ' Answering No closes the reader and clears the fields, so nothing is saved and the
            ' selection is dropped.
            If MsgBox("Attenzione modificare il movimento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                DR.Close()
                PulisciCampi()
                Return
            End If

            g_Comando = "UPDATE TabellaPrimaNota SET "

            ' DateValue turns the text into a Date, and concatenating it writes that date back as
            ' text in the current culture's format inside the quotes.
            g_Comando = g_Comando & "Data = '" & DateValue(Data.Text) & "', "

            ' Whichever account control is visible supplies the account value, Conto or ContoRic,
            ' so one save routine serves both layouts.
            If Conto.Visible = True Then
                g_Comando = g_Comando & "Conto = '" & FunzioniGenerali.ConvertiInStringa(Conto.Text) & "', "
            Else
                g_Comando = g_Comando & "Conto = '" & FunzioniGenerali.ConvertiInStringa(ContoRic.Text) & "', "
            End If

            g_Comando = g_Comando & "Descrizione = '" & FunzioniGenerali.ConvertiInStringa(Descrizione.Text) & "', "
            g_Comando = g_Comando & "Soggetto = '" & FunzioniGenerali.ConvertiInStringa(Soggetto.Text) & "', "

            ' A zero amount is stored as null rather than 0. Str always writes a period as the
            ' decimal separator and a leading space for non-negative values, so 12.5 becomes "
            ' 12.5" in the SQL.
            If FunzioniGenerali.ConvertiInNumero(Entrate.Text) = 0 Then
                g_Comando = g_Comando & "Entrate = null, "
            Else
                g_Comando = g_Comando & "Entrate = " & Str(FunzioniGenerali.ConvertiInNumero(Entrate.Text)) & ", "
            End If

            If FunzioniGenerali.ConvertiInNumero(Uscite.Text) = 0 Then
                g_Comando = g_Comando & "Uscite = null "
            Else
                g_Comando = g_Comando & "Uscite = " & Str(FunzioniGenerali.ConvertiInNumero(Uscite.Text)) & " "
            End If

            ' The WHERE clause reuses the same Val(Indice.Text) as the lookup, so the updated row
            ' is the one the lookup found.
            g_Comando = g_Comando & "WHERE Indice = " & Val(Indice.Text) & " "

            Inserimento = False

        Else

            ' Indice is not among the listed columns, so the statement leaves its value to the
            ' table. The fields below must follow this column order.
            g_Comando = "INSERT INTO TabellaPrimaNota (Data, Conto, Descrizione, Soggetto, Entrate, Uscite )"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & DateValue(Data.Text) & "', "

            If Conto.Visible = True Then
                g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Conto.Text) & "', "
            Else
                g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(ContoRic.Text) & "', "
            End If

            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Descrizione.Text) & "', "
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Soggetto.Text) & "', "

            If FunzioniGenerali.ConvertiInNumero(Entrate.Text) = 0 Then
                g_Comando = g_Comando & "null, "
            Else
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(Entrate.Text)) & ", "
            End If

            If FunzioniGenerali.ConvertiInNumero(Uscite.Text) = 0 Then
                g_Comando = g_Comando & "null "
            Else
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(Uscite.Text)) & " "
            End If

            g_Comando = g_Comando & ")"

            Inserimento = True

        End If

        ' The reader must be closed before the same connection runs the write.
        DR.Close()

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB
        ComandoSql.ExecuteNonQuery()
        ComandoSql.Dispose()

        ' Logging is skipped when g_DisabilitaLogOperazioni is True. Inserts log the date and
        ' description, while updates log only the ID.
        If g_DisabilitaLogOperazioni = False Then

            If Inserimento = True Then
                FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Creazione manuale movimento di prima nota (" & Data.Text & " - " & Descrizione.Text & ")", False)
            Else
                FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Modifica manuale movimento di prima nota (ID: " & Indice.Text & ")", False)
            End If

        End If

        ' The grid is reloaded before the fields are cleared, so the new or changed row appears
        ' and no stale values remain in the edit boxes.
        AggiornaGriglia()

        PulisciCampi()
        Data.Focus()

    End Sub

    ''' <summary>
    ''' Copies the current row of Griglia into the edit fields. Cell 0 is the index, cell 3 the
    ''' image, and cells 4 to 9 the date, account, description, subject, income and expense. Resume
    ''' Next skips any failing assignment silently, so a missing cell leaves that field unchanged
    ''' instead of raising an error.
    ''' </summary>
    Private Sub Griglia_Click(sender As Object, e As System.EventArgs) Handles Griglia.Click

        'Gestione errori
        On Error Resume Next

        ' No selection, or one column or fewer (the grid not yet set up), means there is nothing
        ' to load.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        ' After a delete the flag is set, so the next selection-driven call clears the selection
        ' instead of reloading a row. Griglia_MouseDown resets the flag.
        If NoGrigliaClick = True Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue

        Data.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(4).FormattedValue
        Conto.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue
        Descrizione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(6).FormattedValue
        Soggetto.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).FormattedValue
        Entrate.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(8).FormattedValue
        Uscite.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(9).FormattedValue

        ' The image comes from the cell Value, not FormattedValue, because the control needs the
        ' image object rather than its text.
        Immagine.Image = Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).Value

        NoGrigliaClick = False

        ' CurrentCellAddress.X is the column index of the clicked cell.
        Dim PosizioneCella As System.Drawing.Point = Griglia.CurrentCellAddress

        'Colonna di Cestino
        If PosizioneCella.X = 10 Then CancellaMovimento() : NoGrigliaClick = True

        ' Restores normal error handling for the rest of the method.
        On Error GoTo 0

    End Sub

    Private Sub Griglia_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' The hand cursor marks the trash column, the same index the click handler treats as
        ' delete.
        If e.ColumnIndex = 10 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' A real mouse press clears the delete flag, so the user's next click loads a row normally.
    ''' </summary>
    Private Sub Griglia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown
        NoGrigliaClick = False
    End Sub

    ''' <summary>
    ''' Escape, character code 27 and equal to Keys.Escape, clears the edit fields.
    ''' </summary>
    Private Sub Griglia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress

        Dim NumTasto As Short
        NumTasto = Asc(e.KeyChar)

        'Se premo il tasto esc esco
        If NumTasto = Keys.Escape Then PulisciCampi()

    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown

        ' Suppressing Enter stops the grid's own Enter handling, such as moving to the next row,
        ' and keeps the key from reaching KeyPress.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True

    End Sub

    ''' <summary>
    ''' Keyboard or programmatic selection changes reuse the click logic. The arguments passed are
    ''' placeholders that Griglia_Click does not read, and an empty selection clears the fields.
    ''' </summary>
    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged

        If Griglia.SelectedRows.Count > 0 Then
            Call Griglia_Click("", AcceptButton)
        Else
            PulisciCampi()
        End If

    End Sub

    ''' <summary>
    ''' Sorting reorders the rows, so the loaded fields no longer match a selected row and are
    ''' cleared.
    ''' </summary>
    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        PulisciCampi()
    End Sub

    ''' <summary>
    ''' Deletes the movement whose index is in Indice.Text after a check and a confirmation, then
    ''' logs, reloads the grid and clears the fields.
    ''' </summary>
    Sub CancellaMovimento()

        Dim ComandoSql As New OleDb.OleDbCommand

        ' Val returns 0 for an empty index, which here means no movement is selected.
        If Val(Indice.Text) = 0 Then
            MsgBox("Attenzione selezionare il movimento da cancellare!", MsgBoxStyle.Critical)
            Return
        End If

        ' Answering No also clears the fields, dropping the loaded movement.
        If MsgBox("Attenzione cancellare il movimento selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            PulisciCampi()
            Return
        End If

        g_Comando = "DELETE from TabellaPrimaNota where indice = " & Val(Indice.Text)

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB
        ComandoSql.ExecuteNonQuery()
        ComandoSql.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            ' The log reads Data and Conto before PulisciCampi runs, so it still holds the deleted
            ' movement's values.
            FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Cancellazione manuale movimento di prima nota (ID: " & Indice.Text & " - Data: " & Data.Text & " - Conto:" & Conto.Text & ")", False)
        End If

        AggiornaGriglia()

        PulisciCampi()

    End Sub

    ''' <summary>
    ''' g_DataSelezionata carries the current date into the calendar dialog and the chosen date
    ''' back. An empty result leaves the field unchanged, and Resume Next hides any dialog error.
    ''' </summary>
    Private Sub Data_DoubleClick(sender As Object, e As System.EventArgs) Handles Data.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Data.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Data.Text = g_DataSelezionata

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The text is normalised by ConvertiInData. If the result still fails IsDateCris, the box is
    ''' emptied, so Inserisci_Click will then refuse the save.
    ''' </summary>
    Private Sub Data_LostFocus(sender As Object, e As System.EventArgs) Handles Data.LostFocus
        Data.Text = FunzioniGenerali.ConvertiInData(Data.Text)
        If FunzioniGenerali.IsDateCris(Data.Text) = False Then Data.Text = ""
    End Sub

    ''' <summary>
    ''' Besides emptying the account fields, this re-enables NomeConto, which GrigliaConti_Click may
    ''' have disabled.
    ''' </summary>
    Sub PulisciCampiConti()

        IndiceConto.Text = ""
        NomeConto.Text = ""
        SaldoInizialeConto.Text = ""
        DataSaldoConto.Text = ""

        NomeConto.Enabled = True

        GrigliaConti.ClearSelection()

    End Sub

#Region "Griglia Conti"

    ''' <summary>
    ''' Rebuilds GrigliaConti from TabellaContiPrimaNota sorted by account name. The grid is hidden
    ''' and unbound, its columns are cleared, and five columns are inserted by hand
    ''' (AutoGenerateColumns False) before the table's DefaultView is bound. Positions 0 to 4
    ''' (index, name, opening balance, balance date, action image) must match the cell indexes used
    ''' by GrigliaConti_Click and GrigliaConti_CellMouseMove.
    ''' </summary>
    Sub AggiornaGrigliaConti()

        GrigliaConti.Visible = False
        GrigliaConti.DataSource = Nothing

        ' Clearing the columns lets the Insert calls below start from position 0 on an empty
        ' column set.
        GrigliaConti.RowCount = 1
        GrigliaConti.ColumnCount = 0
        GrigliaConti.Refresh()

        GrigliaConti.AutoGenerateColumns = False

        Dim ComandoSql As String
        Dim DB As DataSet
        Dim DataAdapter As OleDb.OleDbDataAdapter
        Dim IndiceColonna As Integer

        ComandoSql = "Select * From TabellaContiPrimaNota " & _
        "ORDER BY Conto"

        Try

            DB = New DataSet
            DataAdapter = New OleDb.OleDbDataAdapter(ComandoSql, ConnessioneDB)
            DataAdapter.Fill(DB, "TabellaContiPrimaNota")

            Dim Colonna_Indice As New DataGridViewTextBoxColumn()
            Dim Colonna_Conto As New DataGridViewTextBoxColumn()
            Dim Colonna_SaldoIniziale As New DataGridViewTextBoxColumn()
            Dim Colonna_DataSaldo As New DataGridViewTextBoxColumn()
            Dim Colonna_Stampante As New DataGridViewImageColumn()

            Colonna_Indice.DataPropertyName = "Indice"
            Colonna_Indice.HeaderText = "Indice"
            Colonna_Indice.Name = "Indice"

            ' IndiceColonna is 0, so each column width equals the width of its edit box.
            IndiceColonna = 0

            Colonna_Conto.DataPropertyName = "Conto"
            Colonna_Conto.HeaderText = "Conto"
            Colonna_Conto.Name = "Conto"
            Colonna_Conto.DefaultCellStyle.BackColor = Al.BackColor
            Colonna_Conto.Width = NomeConto.Width + IndiceColonna

            Colonna_SaldoIniziale.DataPropertyName = "SaldoIniziale"
            Colonna_SaldoIniziale.HeaderText = "Saldo Iniz."
            Colonna_SaldoIniziale.Name = "SaldoIniziale"
            ' Opening balances are shown with the shared currency format g_FormatoValuta and
            ' aligned right.
            Colonna_SaldoIniziale.DefaultCellStyle.Format = g_FormatoValuta
            Colonna_SaldoIniziale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Colonna_SaldoIniziale.DefaultCellStyle.BackColor = Al.BackColor
            Colonna_SaldoIniziale.Width = SaldoInizialeConto.Width + IndiceColonna

            Colonna_DataSaldo.DataPropertyName = "DataSaldo"
            Colonna_DataSaldo.HeaderText = "Data Saldo"
            Colonna_DataSaldo.Name = "DataSaldo"
            Colonna_DataSaldo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Colonna_DataSaldo.Width = DataSaldoConto.Width + IndiceColonna

            ' The image column is unbound, with an empty name and DataPropertyName, and shows the
            ' same picture on every row. A click on this column, index 4, runs CancellaConto.
            Colonna_Stampante.Image = PulsantePerImmagine.Image
            Colonna_Stampante.DataPropertyName = ""
            Colonna_Stampante.HeaderText = ""
            Colonna_Stampante.Name = ""
            Colonna_Stampante.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Colonna_Stampante.Width = 30

            GrigliaConti.Columns.Insert(0, Colonna_Indice)
            GrigliaConti.Columns.Insert(1, Colonna_Conto)
            GrigliaConti.Columns.Insert(2, Colonna_SaldoIniziale)
            GrigliaConti.Columns.Insert(3, Colonna_DataSaldo)
            GrigliaConti.Columns.Insert(4, Colonna_Stampante)

            GrigliaConti.DataSource = DB.Tables("TabellaContiPrimaNota").DefaultView

        Catch w As Exception

            MessageBox.Show(w.Message)
            GrigliaConti.Visible = True
            Return

        Finally

        End Try

        ' The hidden index column still feeds IndiceConto through cell 0. The other columns cannot
        ' be sorted by header click.
        GrigliaConti.Columns(0).Visible = False
        GrigliaConti.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaConti.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaConti.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaConti.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaConti.Visible = True
        ' CaricaConti runs only after the grid has been rebuilt and bound successfully.
        CaricaConti()

        ' The counter reads the grid's row count after binding.
        LabelNumeroConti.Text = "N° conti: " & GrigliaConti.RowCount

        GrigliaConti.ClearSelection()

    End Sub

    Private Sub NomeConto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NomeConto.KeyPress

        Dim NumTasto As Short
        NumTasto = Asc(e.KeyChar)

        ' Enter, code 13, moves focus from the name to the opening balance.
        If NumTasto = 13 Then
            SaldoInizialeConto.Focus()
        End If

        'Con questa istruzione la gestione del pulsante di invia non sara' attivo
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If

    End Sub

    Private Sub SaldoInizialeConto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SaldoInizialeConto.KeyPress

        Dim NumTasto As Short
        NumTasto = Asc(e.KeyChar)

        'Se è stato inserito il punto mi trasforma il testo in virgola
        If NumTasto = 46 Then
            e.KeyChar = ","
        End If

        ' Enter moves on to the balance date field.
        If NumTasto = 13 Then
            DataSaldoConto.Focus()
        End If

        'Con questa istruzione la gestione del pulsante di invia non sara' attivo
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If

    End Sub

    Private Sub DataSaldoConto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataSaldoConto.KeyPress

        Dim NumTasto As Short
        NumTasto = Asc(e.KeyChar)

        ' Enter on the last account field normalises the date, empties it if still invalid, and
        ' then saves through InserisciConto_Click. The arguments passed are placeholders.
        If NumTasto = 13 Then

            DataSaldoConto.Text = FunzioniGenerali.ConvertiInData(DataSaldoConto.Text)
            If FunzioniGenerali.IsDateCris(DataSaldoConto.Text) = False Then DataSaldoConto.Text = ""
            InserisciConto_Click("", AcceptButton)

        End If

    End Sub

    ''' <summary>
    ''' Saves an account. A non-empty name is required, and IndiceConto is looked up to choose
    ''' UPDATE or INSERT, as in Inserisci_Click. A zero opening balance and an invalid date are both
    ''' stored as Null. Str writes a period as the decimal separator, so 1500.5 becomes " 1500.5".
    ''' </summary>
    Private Sub InserisciConto_Click(sender As Object, e As System.EventArgs) Handles InserisciConto.Click

        Dim ComandoSql As New OleDb.OleDbCommand
        Dim Inserimento As Boolean
        Dim DR As OleDb.OleDbDataReader

        If NomeConto.Text = "" Then
            MsgBox("Attenzione valorizzare il nome del conto!", MsgBoxStyle.Critical)
            NomeConto.Focus()
            Return
        End If

        ' An empty IndiceConto gives Val 0, so a new account takes the INSERT branch unless a row
        ' with Indice 0 exists.
        g_Comando = "Select Indice FROM TabellaContiPrimaNota " & _
        "where indice = " & Val(IndiceConto.Text) & " "

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        DR = ComandoSql.ExecuteReader

        If DR.HasRows = True Then

            g_Comando = "UPDATE TabellaContiPrimaNota SET "
            g_Comando = g_Comando & "Conto = '" & FunzioniGenerali.ConvertiInStringa(NomeConto.Text) & "', "

            If FunzioniGenerali.ConvertiInNumero(SaldoInizialeConto.Text) <> 0 Then
                g_Comando = g_Comando & "SaldoIniziale = " & Str(FunzioniGenerali.ConvertiInNumero(SaldoInizialeConto.Text)) & ", "
            Else
                g_Comando = g_Comando & "SaldoIniziale = Null, "
            End If

            If FunzioniGenerali.IsDateCris(DataSaldoConto.Text) Then
                g_Comando = g_Comando & "DataSaldo = '" & DateValue(DataSaldoConto.Text) & "' "
            Else
                g_Comando = g_Comando & "DataSaldo = Null "
            End If

            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceConto.Text) & " "

            Inserimento = False

        Else

            g_Comando = "INSERT INTO TabellaContiPrimaNota (Conto, SaldoIniziale, DataSaldo)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NomeConto.Text) & "', "

            If FunzioniGenerali.ConvertiInNumero(SaldoInizialeConto.Text) <> 0 Then
                g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumero(SaldoInizialeConto.Text)) & ", "
            Else
                g_Comando = g_Comando & "Null, "
            End If

            If FunzioniGenerali.IsDateCris(DataSaldoConto.Text) Then
                g_Comando = g_Comando & "'" & DateValue(DataSaldoConto.Text) & "' "
            Else
                g_Comando = g_Comando & "Null "
            End If

            g_Comando = g_Comando & ")"

            Inserimento = True

        End If

        ' The reader is closed before the write runs on the same connection.
        DR.Close()

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB
        ComandoSql.ExecuteNonQuery()
        ComandoSql.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            If Inserimento = True Then
                FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Creazione conto di prima nota (Conto: " & NomeConto.Text & ")", False)
            Else
                FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Modifica conto di prima nota (Conto: " & NomeConto.Text & ")", False)
            End If
        End If

        ' Both grids are reloaded, movements first and then accounts, and the account fields are
        ' cleared with focus back on the name for the next entry.
        AggiornaGriglia()

        AggiornaGrigliaConti()

        PulisciCampiConti()

        NomeConto.Focus()

    End Sub

    ''' <summary>
    ''' Reports whether an account with this name exists, ignoring case because both sides are
    ''' converted with UCase. On a match it returns True and warns the user, and the Read call does
    ''' not affect the result.
    ''' </summary>
    Function EsistenzaNomeConto(Nome As String) As Boolean

        Dim ComandoSql As New OleDb.OleDbCommand
        Dim DR As OleDb.OleDbDataReader

        EsistenzaNomeConto = False

        g_Comando = "Select Indice FROM TabellaContiPrimaNota " & _
        "where Ucase(Conto) = '" & UCase(FunzioniGenerali.ConvertiInStringa(Nome)) & "' "

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        DR = ComandoSql.ExecuteReader

        If DR.HasRows = True Then

            DR.Read()

            EsistenzaNomeConto = True
            MsgBox("Attenzione il conto già esistente, impossibile memorizzare!", MsgBoxStyle.Critical)

        End If

        DR.Close()

    End Function

    Private Sub IndiceConto_TextChanged(sender As System.Object, e As System.EventArgs) Handles IndiceConto.TextChanged

    End Sub

    ''' <summary>
    ''' Loads the current account row into the account fields, following the same pattern as
    ''' Griglia_Click. Resume Next silently skips any failing step.
    ''' </summary>
    Private Sub GrigliaConti_Click(sender As Object, e As System.EventArgs) Handles GrigliaConti.Click

        'Gestione errori
        On Error Resume Next

        If GrigliaConti.SelectedRows.Count = 0 Or GrigliaConti.ColumnCount <= 1 Then Exit Sub

        ' After a delete from the image column, the next selection-driven call only clears the
        ' selection and re-enables the name box. GrigliaConti_MouseDown resets the flag.
        If NoGrigliaContoClick = True Then
            NomeConto.Enabled = True
            GrigliaConti.ClearSelection()
            Exit Sub
        End If

        IndiceConto.Text = GrigliaConti.Rows(GrigliaConti.CurrentRow.Index).Cells(0).FormattedValue
        NomeConto.Text = GrigliaConti.Rows(GrigliaConti.CurrentRow.Index).Cells(1).FormattedValue
        SaldoInizialeConto.Text = GrigliaConti.Rows(GrigliaConti.CurrentRow.Index).Cells(2).FormattedValue
        DataSaldoConto.Text = GrigliaConti.Rows(GrigliaConti.CurrentRow.Index).Cells(3).FormattedValue

        ' The name box is locked when ContoUtilizzato returns True for this name, so only the
        ' balance and date of such an account can be edited.
        If ContoUtilizzato(NomeConto.Text) = True Then
            NomeConto.Enabled = False
        Else
            NomeConto.Enabled = True
        End If

        NoGrigliaContoClick = False

        Dim PosizioneCella As System.Drawing.Point = GrigliaConti.CurrentCellAddress

        ' Column 4 is the image column: CancellaConto runs for the loaded account, then the flag
        ' blocks reloading on the selection events that follow.
        If PosizioneCella.X = 4 Then CancellaConto() : NoGrigliaContoClick = True

        On Error GoTo 0

    End Sub

    Private Sub GrigliaConti_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaConti.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaConti_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaConti.CellMouseMove
        ' The hand cursor marks the same column index the click handler treats as the action
        ' column.
        If e.ColumnIndex = 4 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaConti_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaConti.KeyPress

        Dim NumTasto As Short
        NumTasto = Asc(e.KeyChar)

        'Se premo il tasto esc esco
        If NumTasto = Keys.Escape Then PulisciCampiConti()

    End Sub

    Private Sub GrigliaConti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaConti.KeyDown

        ' Suppressing Enter stops the grid from moving to the next row.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True

    End Sub

    Private Sub GrigliaConti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaConti.MouseDown
        NoGrigliaContoClick = False
    End Sub

    Private Sub GrigliaConti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaConti.MouseUp

    End Sub

    ''' <summary>
    ''' Selection changes reuse the click logic with placeholder arguments, and an empty selection
    ''' clears the account fields.
    ''' </summary>
    Private Sub GrigliaConti_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaConti.SelectionChanged

        If GrigliaConti.SelectedRows.Count > 0 Then
            Call GrigliaConti_Click("", AcceptButton)
        Else
            PulisciCampiConti()
        End If

    End Sub

    ''' <summary>
    ''' Header clicks clear the account fields even though the columns are not sortable.
    ''' </summary>
    Private Sub GrigliaConti_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaConti.ColumnHeaderMouseClick
        PulisciCampiConti()
    End Sub

#End Region

End Class
