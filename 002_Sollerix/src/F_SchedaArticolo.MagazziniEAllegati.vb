' Manages the stock part of the item form and the deletion of an item with its attachments.
' AggiornaGrigliaMagazzini rebuilds the warehouse grid's six columns and calls
' InserisciMagazziniInGriglia, which loads the item's warehouse rows, sums their quantities into
' LabelGiacenzaTotale and syncs InTuttiIMagazzini. The grid's Click, MouseDown and selection
' handlers let each mouse press flip a row's Attivo checkbox once, using the
' NoGrigliaMagazziniClick flag and setting Modificato. CancellaArticolo_Click removes the item
' from several tables, running each statement at once on a local archive or as one batch in the
' cloud, then calls CancellaAllegati and resets the form.
Imports Sollerix.FunzioniGenerali
Imports System.Data.OleDb
Imports Sollerix.DichiarazioniGenerali

Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True by GrigliaMagazzini_Click right after a checkbox flip and set back to False by
    ''' GrigliaMagazzini_MouseDown. A further Click without a new mouse press therefore only clears
    ''' the selection, so one press flips a row once.
    ''' </summary>
    Dim NoGrigliaMagazziniClick As Boolean
    ''' <summary>
    ''' Set True at the end of CancellaArticolo_Click, after the deletion and the form reset have
    ''' run.
    ''' </summary>
    Dim ArticoloCancellato As Boolean
    ''' <summary>
    ''' Kept as a field and reused on every rebuild. ColumnCount = 0 in AggiornaGrigliaMagazzini
    ''' detaches it, and that method then sets its header and width again and re-inserts it at index
    ''' 3.
    ''' </summary>
    Private ColumnDescrizioneMagazzino As New DataGridViewTextBoxColumn

    ''' <summary>
    ''' Enter moves focus to the second discount field and swallows the key. A typed period is
    ''' turned into a comma, so both keys enter the decimal separator as a comma.
    ''' </summary>
    Private Sub Sconto1Fornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1Fornitore.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                e.Handled = True
                Sconto2Fornitore.Focus()
        End Select
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
        If Convert.ToInt32(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter here adds the supplier by calling the InserisciFornitore_Click handler directly. A
    ''' period becomes a comma, as in the first discount field.
    ''' </summary>
    Private Sub Sconto2Fornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2Fornitore.KeyPress
        Select Case Asc(e.KeyChar)
            Case 13
                e.Handled = True
                InserisciFornitore_Click("", AcceptButton)
        End Select
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first row whose column 5 (Attivo) equals 0, and True otherwise,
    ''' including for an empty grid. Example: Attivo values 1, 0, 1 stop at the second row and give
    ''' False.
    ''' </summary>
    Public Function TuttiMagazziniSelezionati() As Boolean
        TuttiMagazziniSelezionati = True

        For i = 0 To GrigliaMagazzini.RowCount - 1
            If GrigliaMagazzini.Rows(i).Cells(5).Value = 0 Then
                TuttiMagazziniSelezionati = False
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Rebuilds the warehouse grid from nothing. The grid is hidden and its data source, rows and
    ''' columns are cleared. The six columns are then inserted in a fixed order, and the rows are
    ''' refilled from the database.
    ''' </summary>
    Public Sub AggiornaGrigliaMagazzini()

        GrigliaMagazzini.Visible = False
        GrigliaMagazzini.DataSource = Nothing
        GrigliaMagazzini.RowCount = 1
        GrigliaMagazzini.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaMagazzini.ColumnCount = 0
        GrigliaMagazzini.Refresh()

        ' Only the columns inserted below may appear, since the grid is filled by index and not
        ' bound to a data source.
        GrigliaMagazzini.AutoGenerateColumns = False

        Dim ColumnSelezione As DataGridViewCheckBoxColumn
        Dim ColumnCodice As DataGridViewTextBoxColumn
        Dim ColumnCodiceArticoloAssociato As DataGridViewTextBoxColumn
        Dim ColumnIndice As DataGridViewTextBoxColumn
        Dim ColumnGiacenza As DataGridViewTextBoxColumn

        ColumnIndice = New DataGridViewTextBoxColumn()
        ColumnIndice.HeaderText = "Indice"

        ColumnCodiceArticoloAssociato = New DataGridViewTextBoxColumn()
        ColumnCodiceArticoloAssociato.HeaderText = "CodiceArticoloAssociato"

        ColumnCodice = New DataGridViewTextBoxColumn()
        ColumnCodice.HeaderText = "Cod."
        ColumnCodice.Width = 40

        ColumnDescrizioneMagazzino.HeaderText = "Denominazione"
        ' Reads the checkbox as it stands before this rebuild; InserisciMagazziniInGriglia sets it
        ' again afterwards. Label46 is moved along with the column width: 340 pairs with x 383,
        ' and 315 pairs with x 357.
        If InTuttiIMagazzini.Checked = True Then
            ColumnDescrizioneMagazzino.Width = 340
            Label46.Location = New Point(383, 11)
        Else
            ColumnDescrizioneMagazzino.Width = 315
            Label46.Location = New Point(357, 11)
        End If

        ColumnGiacenza = New DataGridViewTextBoxColumn()
        ColumnGiacenza.HeaderText = "Q.tà"
        ColumnGiacenza.DefaultCellStyle.BackColor = Color.LightYellow
        ColumnGiacenza.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColumnGiacenza.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ColumnGiacenza.Width = 80

        ColumnSelezione = New DataGridViewCheckBoxColumn
        ColumnSelezione.HeaderText = ""
        ColumnSelezione.DefaultCellStyle.BackColor = Color.Gainsboro
        ColumnSelezione.Width = 24

        ' This insertion order fixes the indices that the rest of the class uses: 0 Indice, 1
        ' CodiceArticoloAssociato, 2 warehouse code, 3 description, 4 quantity, 5 Attivo checkbox.
        ' GrigliaMagazzini_Click, CellMouseMove and TuttiMagazziniSelezionati read cells by these
        ' numbers.
        GrigliaMagazzini.Columns.Insert(0, ColumnIndice)
        GrigliaMagazzini.Columns.Insert(1, ColumnCodiceArticoloAssociato)
        GrigliaMagazzini.Columns.Insert(2, ColumnCodice)
        GrigliaMagazzini.Columns.Insert(3, ColumnDescrizioneMagazzino)
        GrigliaMagazzini.Columns.Insert(4, ColumnGiacenza)
        GrigliaMagazzini.Columns.Insert(5, ColumnSelezione)

        ' The two key columns are hidden but still carry each row's identity.
        GrigliaMagazzini.Columns.Item(0).Visible = False
        GrigliaMagazzini.Columns.Item(1).Visible = False
        ' Sorting is off, so rows keep the query's CodiceMagazzino order.
        GrigliaMagazzini.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaMagazzini.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaMagazzini.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaMagazzini.Columns.Item(5).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaMagazzini.Visible = True

        InserisciMagazziniInGriglia()

        AggiornaSituazioneCheckMagazzini()

        GrigliaMagazzini.ClearSelection()

    End Sub

    ''' <summary>
    ''' Appends one grid row per warehouse association of the item whose code is in Codice, so the
    ''' grid must already have its columns. It also totals the quantities, sets InTuttiIMagazzini to
    ''' match the Attivo flags, and writes the total into LabelGiacenzaTotale.
    ''' </summary>
    Public Sub InserisciMagazziniInGriglia()

        Dim Quantita As Double

        '------------------------ MAGAZZINI
        Dim Comando As New OleDb.OleDbCommand
        Dim ComandoTesto As String
        Dim CmdRs As OleDbDataReader

        ' The INNER JOIN lists only associations whose CodiceMagazzino exists in TabellaMagazzini.
        ' The item code is trimmed and passed through ConvertiInStringa before it is placed
        ' between quotes.
        ComandoTesto = "Select TabellaMagazziniAssociataArticoli.Indice, TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato, TabellaMagazziniAssociataArticoli.CodiceMagazzino, TabellaMagazzini.Descrizione, TabellaMagazziniAssociataArticoli.Qta, TabellaMagazziniAssociataArticoli.Attivo From TabellaMagazziniAssociataArticoli INNER JOIN TabellaMagazzini ON TabellaMagazzini.Codice = TabellaMagazziniAssociataArticoli.CodiceMagazzino WHERE TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "' ORDER BY TabellaMagazziniAssociataArticoli.CodiceMagazzino "

        ' A cloud archive gets the query rewritten by TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud Then
            ComandoTesto = FunzioniGenerali.TraduciQueryPerSQL(ComandoTesto)
        End If

        Comando.CommandText = ComandoTesto
        Comando.Connection = DichiarazioniGenerali.ConnessioneDB
        CmdRs = Comando.ExecuteReader

        If CmdRs.HasRows Then

            Do While CmdRs.Read = True

                GrigliaMagazzini.Rows.Add()
                GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(0).Value = CmdRs("Indice")
                GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(1).Value = CmdRs("CodiceArticoloAssociato")
                GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(2).Value = CmdRs("CodiceMagazzino")
                GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(3).Value = CmdRs("Descrizione")
                ' A null Qta leaves the quantity cell empty instead of showing a number.
                If Not IsDBNull(CmdRs("Qta")) Then
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(4).Value = FormatNumber(CmdRs("Qta"), g_DecimaliQta)
                Else
                    GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(4).Value = ""
                End If
                ' The Attivo value goes straight into the checkbox cell; TuttiMagazziniSelezionati
                ' and the Click toggle compare it with 0 and 1.
                GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(5).Value = CmdRs("Attivo")

                ' The total is built from the cell's formatted text, which was rounded to
                ' g_DecimaliQta decimals, and not from the raw Qta value. Quantita starts at 0, so
                ' an item with no rows shows a zero total.
                Quantita += ConvertiInNumero(GrigliaMagazzini.Rows(GrigliaMagazzini.RowCount - 1).Cells(4).FormattedValue)

            Loop

        End If

        ' The reader is closed before any other command uses the shared connection.
        CmdRs.Close()


        ' The checkbox mirrors the rows: it is checked only when no row has Attivo 0, and also
        ' when the grid is empty.
        If TuttiMagazziniSelezionati() Then
            InTuttiIMagazzini.Checked = True
        Else
            InTuttiIMagazzini.Checked = False
        End If

        ' The same sum is shown under one of two captions, chosen by g_GestioneImpegnato.
        If DichiarazioniGenerali.g_GestioneImpegnato Then
            LabelGiacenzaTotale.Text = "Disponibilità totale: " & FormatNumber(Quantita, g_DecimaliQta)
        Else
            LabelGiacenzaTotale.Text = "Giacenza totale: " & FormatNumber(Quantita, g_DecimaliQta)
        End If

        ' A negative total is shown in maroon, and zero or more in white. Example: quantities 10
        ' and -15 give -5, which is shown in maroon.
        If Quantita < 0 Then
            LabelGiacenzaTotale.ForeColor = Color.Maroon
        Else
            LabelGiacenzaTotale.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' The warehouse grid is kept free of highlighted rows. This handler, MouseUp and
    ''' SelectionChanged all clear the selection. That does not move the current cell, which
    ''' GrigliaMagazzini_Click still reads.
    ''' </summary>
    Private Sub GrigliaMagazzini_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaMagazzini.DoubleClick
        GrigliaMagazzini.ClearSelection()
    End Sub

    ''' <summary>
    ''' Clears the other grids' selections, then flips the Attivo checkbox if the current cell is in
    ''' column 5. With On Error Resume Next, a failing statement is skipped and the handler goes on
    ''' with the next one.
    ''' </summary>
    Private Sub GrigliaMagazzini_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaMagazzini.Click
        On Error Resume Next
        GrigliaCodiciABarre.ClearSelection()
        GrigliaCodiciFatturaPA.ClearSelection()
        GrigliaFornitori.ClearSelection()


        ' A flip already happened for this mouse press, so only the selection is cleared.
        If NoGrigliaMagazziniClick = True Then
            GrigliaMagazzini.ClearSelection()
            Exit Sub
        End If

        NoGrigliaMagazziniClick = False
        Dim ColonnaCorrente = GrigliaMagazzini.CurrentCellAddress
        Select Case ColonnaCorrente.X

            Case 5 'magazzino
                ' NoAggiornaActivate is held True only while the value is flipped.
                NoAggiornaActivate = True

                ' A value of 1 becomes 0; any other value, including 0 or an empty cell, becomes
                ' 1. Modificato is then set so the change counts as an unsaved edit.
                If GrigliaMagazzini.Rows(GrigliaMagazzini.CurrentRow.Index).Cells(5).Value = 1 Then
                    GrigliaMagazzini.Rows(GrigliaMagazzini.CurrentRow.Index).Cells(5).Value = 0
                Else
                    GrigliaMagazzini.Rows(GrigliaMagazzini.CurrentRow.Index).Cells(5).Value = 1
                End If
                Modificato = True
                NoAggiornaActivate = False
                ' Blocks further flips until GrigliaMagazzini_MouseDown clears the flag.
                NoGrigliaMagazziniClick = True

            Case Else
                GrigliaMagazzini.ClearSelection()
        End Select
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Each new mouse press allows GrigliaMagazzini_Click to flip one checkbox again.
    ''' </summary>
    Private Sub GrigliaMagazzini_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaMagazzini.MouseDown
        NoGrigliaMagazziniClick = False
    End Sub

    Private Sub GrigliaMagazzini_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaMagazzini.KeyDown
        ' Suppressing Enter keeps the grid from moving to the next row.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub GrigliaMagazzini_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaMagazzini.CellMouseLeave
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub GrigliaMagazzini_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaMagazzini.CellMouseMove
        ' The hand cursor marks the checkbox column as clickable; CellMouseLeave restores the
        ' default cursor.
        If e.ColumnIndex = 5 Then
            Me.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub GrigliaMagazzini_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaMagazzini.MouseUp
        GrigliaMagazzini.ClearSelection()
    End Sub

    Private Sub GrigliaMagazzini_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaMagazzini.SelectionChanged
        GrigliaMagazzini.ClearSelection()
    End Sub

    ''' <summary>
    ''' Deletes the current item after one confirmation. An item that ArticoloUtilizzato reports as
    ''' used also needs a second Yes and the typed word CONFERMO. Seven statements then remove or
    ''' detach its data, attachments, image and associated codes follow, and the form is reset to a
    ''' new blank item.
    ''' </summary>
    Private Sub CancellaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaArticolo.Click

        '------------------------------cancello articolo
        Dim Comando As New OleDb.OleDbCommand
        Dim ComandoNet As New OleDb.OleDbCommand
        Dim ComandoTesto As String

        ' Val gives 0 for empty or non-numeric text, so a form with no loaded item stops here.
        If Val(Indice.Text) = 0 Then
            MsgBox("Selezionare l'articolo da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare l'articolo: " & Descrizione.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        If FunzioniGenerali.ArticoloUtilizzato(Trim(Codice.Text)) Then
            MsgBox("Attenzione, l'articolo è stato utilizzato, pertanto non è consigliato cancellarlo definitivamente." & vbCrLf & vbCrLf & "Se lo si vuole rendere obsoleto è consigliato disattivarlo ...", MsgBoxStyle.Exclamation)

            If MsgBox("Procedere ugualmente con la cancellazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' InputBox returns an empty string when cancelled; that case gets its own message
            ' below.
            Dim Conferma As String = InputBox("Per confermare l'operazione di cancellazione definitiva dell'articolo digitare ""CONFERMO"" nel campo sottostante:", "Conferma", "")

            ' The check is trimmed and upper-cased, so "confermo" or " Confermo " are accepted.
            ' Empty input aborts, and any other text aborts as a typing error.
            If Not UCase(Trim(Conferma)) = "" Then
                If Not UCase(Trim(Conferma)) = "CONFERMO" Then
                    MsgBox("Errore di digitazione, operazione annullata!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                MsgBox("Cancellazione dell'articolo non confermata!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

        End If

        Dim ComandoWeb As String = ""

        Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' On a cloud archive the Semaforo is set to "Rosso" for the whole deletion. The Finally
        ' block sets it back to "Verde" even if a statement throws.
        If g_ArchivioinCloud Then
            FunzioniGenerali.Semaforo("Rosso")
        End If

        Try

        ' Each statement is stored in the global g_Comando and also appended to ComandoWeb with a
        ' ";". After the seventh statement, ComandoWeb holds all seven separated by semicolons.
        g_Comando = "DELETE from TabellaArticoli where Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "'"
        ComandoWeb += g_Comando & ";"

        ' On a local archive each statement runs at once on the shared connection, so the earlier
        ' deletions stay done if a later statement fails.
        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        g_Comando = "DELETE from TabellaMovimentiArticoli where Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "'"
        ComandoWeb += g_Comando & ";"

        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        g_Comando = "DELETE from TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "'"
        ComandoWeb += g_Comando & ";"

        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        ' Bill-of-materials rows are removed whether the item appears as a component
        ' (CodiceArticolo) or as the composite (CodiceArticoloComposto).
        g_Comando = "DELETE from TabellaDistintaBase where CodiceArticolo = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "' or CodiceArticoloComposto = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "'"
        ComandoWeb += g_Comando & ";"

        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        g_Comando = "DELETE from TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "'"
        ComandoWeb += g_Comando & ";"

        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        g_Comando = "DELETE from TabellaLotti where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "'"
        ComandoWeb += g_Comando & ";"

        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        ' Document rows with this code are kept; only their Articolo field is set to 0.
        g_Comando = "UPDATE TabellaRighe SET Articolo = 0 WHERE Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(Codice.Text)) & "' "
        ComandoWeb += g_Comando & ";"

        If Not g_ArchivioinCloud Then
            Comando.CommandText = g_Comando
            Comando.Connection = DichiarazioniGenerali.ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If


        ' A cloud archive sends the whole batch in a single command, translated once by
        ' TraduciQueryPerSQL. ComandoWeb is never empty here, because seven statements were
        ' appended above.
        If g_ArchivioinCloud Then
            If (Not ComandoWeb = "") Then
                ComandoWeb = FunzioniGenerali.TraduciQueryPerSQL(ComandoWeb)
                ComandoNet.CommandText = ComandoWeb
                ComandoNet.Connection = DichiarazioniGenerali.ConnessioneDB
                ComandoNet.ExecuteNonQuery()
                ComandoNet.Dispose()
            End If
        End If


        ' These calls read Indice.Text, so they run while the form still holds the deleted item,
        ' before NuovoArticolo_Click.
        CancellaAllegati()

        CancellaImmagine(Val(Indice.Text))
        CancellaCodiciAssociatiArticolo()
        CancellaCodiciFatturaPAAssociatiArticolo()

        ' The start form's info panel is flagged for refresh only when it shows the
        ' TabPageSottoscorta page.
        If F_PrimoAvvio.PanelInfo.TabPages.Contains(F_PrimoAvvio.TabPageSottoscorta) Then
            AggiornareContenutiGroupBoxInfoAvvio = True
        End If

        Finally
        If g_ArchivioinCloud Then
            Semaforo("Verde")
        End If
        End Try

        ' The log line uses Codice and Descrizione before the form is reset, so it records the
        ' deleted item.
        If Not g_DisabilitaLogOperazioni = True Then
            FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione scheda articolo (" & Me.Codice.Text & " - " & Me.Descrizione.Text & ")", False)
        End If

        ' The handler for a new item is reused to reset the form after the deletion.
        NuovoArticolo_Click("", AcceptButton)

        CaricaUM()
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        CaricaCampo5()

        ' Reloading the lists and fields can fire the TextChanged handlers that set Modificato, so
        ' the flag is cleared after the reloads.
        Modificato = False

        ' Global state for other forms: the selected warehouse row is reset to 0 and the refresh
        ' flag is raised.
        g_RigaSelezionataMagazzino = 0
        ArticoloCancellato = True
        g_AggiornaF_MagazzinoInActivated = True


        Cursor = System.Windows.Forms.Cursors.Default

        F_MsgBox.ShowDialog()


    End Sub

    ''' <summary>
    ''' Turns a typed period into a comma, like each price and markup handler below.
    ''' </summary>
    Private Sub PrezzoAcquisto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoAcquisto.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub PrezzoVendita1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita1.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub PrezzoVendita2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita2.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub PrezzoVendita3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita3.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub PrezzoVendita4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita4.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub PrezzoVendita5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoVendita5.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub ScontoRicaricoAcquisto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoRicaricoAcquisto.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub RicaricoVendita1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RicaricoVendita1.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub RicaricoVendita2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RicaricoVendita2.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub RicaricoVendita3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RicaricoVendita3.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub RicaricoVendita4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RicaricoVendita4.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub RicaricoVendita5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RicaricoVendita5.KeyPress
        If Asc(e.KeyChar) = 46 Then
            e.KeyChar = ","
        End If
    End Sub


    ''' <summary>
    ''' Any text change in this field and the three below marks the form as modified.
    ''' </summary>
    Private Sub CodiceIva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceIva.TextChanged
        Modificato = True
    End Sub

    Private Sub ValoreIva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValoreIva.TextChanged
        Modificato = True
    End Sub

    Private Sub UM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UM.TextChanged
        Modificato = True
    End Sub

    Private Sub Note_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Note.TextChanged
        Modificato = True
    End Sub


    ''' <summary>
    ''' An index of 0 (Val of empty or non-numeric text) gives the insert button the same colour as
    ''' CancellaTuttiCodiciABarre. Any other index gives it a light yellow background. Errors in
    ''' this handler are skipped.
    ''' </summary>
    Private Sub IndiceCodiceABarre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndiceCodiceABarre.TextChanged
        On Error Resume Next
        If Val(IndiceCodiceABarre.Text) = 0 Then
            InserisciCodiceABarre.BackColor = CancellaTuttiCodiciABarre.BackColor
            InserisciCodiceABarre.UseVisualStyleBackColor = True
        Else
            InserisciCodiceABarre.UseVisualStyleBackColor = True
            InserisciCodiceABarre.BackColor = Color.LightYellow
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Removes the item's attachments, with Val(Indice.Text) as the key: the folder or the FTP
    ''' files first, then the TabellaAllegati rows (twin of F_Magazzino.CancellaAllegati).
    ''' </summary>
    Public Sub CancellaAllegati()

        Dim CMD1 As New OleDb.OleDbCommand
        Dim CMD2 As New OleDb.OleDbCommand
        Dim Sql As String

        ' The file step depends on the archive type. Access deletes the local folder and all its
        ' contents; SQLServerLocale has no file step. inCloud first reads the attachment names and
        ' deletes each FTP file and then the folder. That read must happen before the DELETE below
        ' removes the rows.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                If System.IO.Directory.Exists(PercorsoAllegati + "\Articoli\" & Val(Indice.Text)) Then
                    System.IO.Directory.Delete(PercorsoAllegati + "\Articoli\" & Val(Indice.Text), True)
                End If
            Case "SQLServerLocale"
            Case "inCloud"
                Sql = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Articoli'"
                Sql = TraduciQueryPerSQL(Sql)
                CMD1.CommandText = Sql
                CMD1.Connection = ConnessioneDB
                Dim ReadAllegati As OleDb.OleDbDataReader = CMD1.ExecuteReader
                If ReadAllegati.HasRows Then
                    Do While ReadAllegati.Read
                        ' Example: with Indice 42 and an attachment named a.pdf, the URL ends in
                        ' /Articoli/42/a.pdf under URLGeneraleFTP and g_CloudCode.
                        DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Articoli/" & Val(Indice.Text) & "/" & ReadAllegati("Nome"), UserFTP, PasswordFTP)
                    Loop
                End If
                ReadAllegati.Close()
                ' The folder is removed after its files, since FTP folder removal needs an empty
                ' folder.
                DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Articoli/" & Val(Indice.Text), UserFTP, PasswordFTP)
        End Select

        ' The TabellaAllegati rows are deleted for every archive type, after the file step.
        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Articoli'"

        CMD2.CommandText = g_Comando
        CMD2.Connection = ConnessioneDB
        CMD2.ExecuteNonQuery()
        CMD2.Dispose()

    End Sub

    ''' <summary>
    ''' Sends one FTP delete request for a single file with the given credentials. A malformed URI
    ''' or a failed request is swallowed. The response, if one was received, is closed in Finally.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal UtenteFTP As String, ByVal pw As String)

        Dim RichiestaFTP As System.Net.FtpWebRequest = Nothing
        Dim ResponseFTP As System.Net.FtpWebResponse = Nothing

        ' A file that is already missing must not stop the loop in CancellaAllegati.
        Try
            RichiestaFTP = System.Net.WebRequest.Create(URL)
            RichiestaFTP.Credentials = New System.Net.NetworkCredential(UtenteFTP, pw)
            RichiestaFTP.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            ResponseFTP = DirectCast(RichiestaFTP.GetResponse(), System.Net.FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex As System.Net.WebException
        Finally
            If ResponseFTP IsNot Nothing Then ResponseFTP.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sends an FTP remove-directory request; as in DeleteFileFTP, a malformed URI or a failed
    ''' request is ignored. So a missing folder, or one that still holds files, does not stop
    ''' CancellaAllegati.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal UtenteFTP As String, ByVal pw As String)

        Dim RichiestaFTP As System.Net.FtpWebRequest = Nothing
        Dim ResponseFTP As System.Net.FtpWebResponse = Nothing

        Try
            RichiestaFTP = System.Net.WebRequest.Create(URL)
            RichiestaFTP.Credentials = New System.Net.NetworkCredential(UtenteFTP, pw)
            RichiestaFTP.Method = System.Net.WebRequestMethods.Ftp.RemoveDirectory
            ResponseFTP = DirectCast(RichiestaFTP.GetResponse(), System.Net.FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex As System.Net.WebException
        Finally
            If ResponseFTP IsNot Nothing Then ResponseFTP.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the number of the item's attachments on the Allegati menu (twin of F_SchedaAnagrafica).
    ''' </summary>
    Public Sub AggiornaLabelAllegati()

        Dim NumeroFiles As Integer = 0

        NumeroFiles = ContaNumeroAllegati(Val(Indice.Text))
        ' A count above zero shows the number and the ImmagineAllegati icon; for example, 3
        ' attachments show "Allegati (3)". Zero shows "Allegati ..." with the other icon.
        If NumeroFiles > 0 Then
            Allegati.Text = "Allegati (" & NumeroFiles & ")"
            Allegati.Image = ImmagineAllegati.Image
        Else
            Allegati.Text = "Allegati ..."
            Allegati.Image = ImmagineAllegati1.Image
        End If

    End Sub

    ''' <summary>
    ''' Counts the TabellaAllegati rows of this item (Tipo 'Articoli'). No row gives 0.
    ''' </summary>
    Public Function ContaNumeroAllegati(ByVal IndiceDocumentoTMP As Long) As Integer

        Dim Comando As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim QueryAllegati As String

        ' count(*) is read through the SommaFile alias, and only rows with Tipo 'Articoli' are
        ' counted.
        QueryAllegati = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & IndiceDocumentoTMP & " and Tipo = 'Articoli'"

        If g_ArchivioinCloud = True Then
            QueryAllegati = TraduciQueryPerSQL(QueryAllegati)
        End If

        Comando.CommandText = QueryAllegati
        Comando.Connection = ConnessioneDB
        reader = Comando.ExecuteReader
        ' The result starts at 0 and is replaced only when the reader returns a non-null count.
        ContaNumeroAllegati = 0
        If reader.HasRows Then
            reader.Read()
            If IsDBNull(reader.Item("SommaFile")) = False Then
                ContaNumeroAllegati = reader.Item("SommaFile")
            End If
        End If
        reader.Close()

    End Function

    ''' <summary>
    ''' Opens the attachments of this item, then refreshes the count.
    ''' </summary>
    Private Sub Allegati_Click(sender As Object, e As EventArgs) Handles Allegati.Click

        ' NoAggiornaActivate stays True while the modal dialog is open and is reset after the
        ' label refresh. g_ChiChiamaFinestraAllegati is set to 'Articoli', the same Tipo value
        ' used in this class's TabellaAllegati queries.
        NoAggiornaActivate = True
        g_ChiChiamaFinestraAllegati = "Articoli"
        F_Allegati.ShowDialog()
        AggiornaLabelAllegati()
        NoAggiornaActivate = False

    End Sub

End Class
