Imports System.Data.OleDb

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

#Region "Funzioni Pubbliche "

    ''' <summary>
    ''' Clears the selection state. Emptying Indice also fires Indice_TextChanged when Indice held a
    ''' value, and with Val = 0 that clears the grid selection as well. On Error Resume Next lets
    ''' the reset run even when a control is not ready.
    ''' </summary>
    Public Sub PulisciCampi()
        On Error Resume Next
        Indice.Text = ""
        Griglia.ClearSelection()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills the Campo1 combo with the distinct non-empty Campo1 values of TabellaArticoli, sorted;
    ''' GROUP BY removes duplicates. Any error jumps to FineCaricamento, so a failed query leaves
    ''' the list empty or partly filled and raises nothing. It uses the shared g_Comando and
    ''' ConnessioneDB, so the connection must already be open.
    ''' </summary>
    Public Sub CaricaCampo1()
        '******************************************************************
        'Caricamento dinamico del campo Campo1 da TabellaArticoli
        '******************************************************************
        On Error GoTo FineCaricamento
        Dim Comando1 As New OleDbCommand
        'Svuota il controllo ComboBox
        Dim Rec As OleDbDataReader
        ' The typed text is saved, blanked and put back around Items.Clear, so the user's current
        ' entry is kept while the list is rebuilt.
        Dim TestoPrecedente As String
        TestoPrecedente = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = TestoPrecedente
        'Valorizzazione del controllo ComboBox
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rec = Comando1.ExecuteReader
        If Rec.HasRows Then
            While Rec.Read
                Campo1.Items.Add(Rec("Campo1"))
            End While
        End If
FineCaricamento:
        ' FineCaricamento is reached on both the normal path and the error path, so the reader is
        ' closed either way. The Nothing check covers an error raised before ExecuteReader
        ' returned, and closing frees the shared connection for the next command.
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1, applied to the Campo2 combo and column.
    ''' </summary>
    Public Sub CaricaCampo2()
        '******************************************************************
        'Caricamento dinamico del campo Campo2 da TabellaArticoli
        '******************************************************************
        On Error GoTo FineCaricamento
        Dim Comando1 As New OleDbCommand
        'Svuota il controllo ComboBox
        Dim Rec As OleDbDataReader
        Dim TestoPrecedente As String
        TestoPrecedente = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = TestoPrecedente
        'Valorizzazione del controllo ComboBox
        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rec = Comando1.ExecuteReader
        If Rec.HasRows Then
            While Rec.Read
                Campo2.Items.Add(Rec("Campo2"))
            End While
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1, applied to the Campo3 combo and column.
    ''' </summary>
    Public Sub CaricaCampo3()
        '******************************************************************
        'Caricamento dinamico del campo Campo3 da TabellaArticoli
        '******************************************************************
        On Error GoTo FineCaricamento
        Dim Comando1 As New OleDbCommand
        'Svuota il controllo ComboBox
        Dim Rec As OleDbDataReader
        Dim TestoPrecedente As String
        TestoPrecedente = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = TestoPrecedente
        'Valorizzazione del controllo ComboBox
        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rec = Comando1.ExecuteReader
        If Rec.HasRows Then
            While Rec.Read
                Campo3.Items.Add(Rec("Campo3"))
            End While
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1, applied to the Campo4 combo and column.
    ''' </summary>
    Public Sub CaricaCampo4()
        '******************************************************************
        'Caricamento dinamico del campo Campo4 da TabellaArticoli
        '******************************************************************
        On Error GoTo FineCaricamento
        Dim Comando1 As New OleDbCommand
        'Svuota il controllo ComboBox
        Dim Rec As OleDbDataReader
        Dim TestoPrecedente As String
        TestoPrecedente = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = TestoPrecedente
        'Valorizzazione del controllo ComboBox
        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rec = Comando1.ExecuteReader
        If Rec.HasRows Then
            While Rec.Read
                Campo4.Items.Add(Rec("Campo4"))
            End While
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1, applied to the Campo5 combo and column.
    ''' </summary>
    Public Sub CaricaCampo5()
        '******************************************************************
        'Caricamento dinamico del campo Campo5 da TabellaArticoli
        '******************************************************************
        On Error GoTo FineCaricamento
        Dim Comando1 As New OleDbCommand
        'Svuota il controllo ComboBox
        Dim Rec As OleDbDataReader
        Dim TestoPrecedente As String
        TestoPrecedente = Campo5.Text
        Campo5.Text = ""
        Campo5.Items.Clear()
        Campo5.Text = TestoPrecedente
        'Valorizzazione del controllo ComboBox
        g_Comando = "Select Campo5 FROM TabellaArticoli WHERE Campo5 <> '' group by Campo5 order by Campo5 "
        Comando1.CommandText = g_Comando
        Comando1.Connection = ConnessioneDB
        Rec = Comando1.ExecuteReader
        If Rec.HasRows Then
            While Rec.Read
                Campo5.Items.Add(Rec("Campo5"))
            End While
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub

#End Region

#Region "Funzioni Private "

    ''' <summary>
    ''' Enter opens the article sheet for the row whose index is in Indice, as DoubleClick does. It
    ''' also sets g_AperturaConInvio to record that the opening came from the keyboard.
    ''' </summary>
    Private Sub Griglia_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        'Gestione Evento KEYDOWN sulla griglia
        If e.KeyCode = Keys.Enter Then
            'KeyPreview evita il Beep generato dal sistema in fase di digitazione del tasto invio
            e.SuppressKeyPress = True
            ' Val of empty or non-numeric text is 0, so nothing opens when no row has been loaded
            ' into Indice.
            If Val(Indice.Text) <> 0 Then
                ' The first visible row and the current row go into globals before the sheet
                ' opens. DoubleClick sets the same globals, and Cancella resets
                ' g_RigaSelezionataMagazzino to 0.
                g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
                g_RigaSelezionataMagazzino = Griglia.CurrentRow.Index
                g_IndiceArticolo = Val(Indice.Text)
                g_AperturaConInvio = True
                'Apre la scheda articolo cliccato due volte
                F_SchedaArticolo.Close()
                F_SchedaArticolo.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps Indice in step with the grid selection. A selected row is handed to Griglia_Click; no
    ''' selection clears the fields through PulisciCampi.
    ''' </summary>
    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        If Griglia.SelectedRows.Count > 0 Then
            'Gestione Evento CLICK sulla griglia
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampi()
        End If
    End Sub

    ''' <summary>
    ''' A real mouse press resets NoGrigliaClick, which Griglia_Click sets on a delete click.
    ''' Without this reset, every later click would only clear the selection.
    ''' </summary>
    Private Sub Griglia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown
        NoGrigliaClick = False
    End Sub

    ''' <summary>
    ''' Copies the column-0 value of the current row into Indice. When the current cell is in column
    ''' 14, it also deletes the article whose code is in column 1.
    ''' </summary>
    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click
        On Error Resume Next
        ' Nothing is done without a selected row or when the grid has at most one column.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub
        ' After a delete click, NoGrigliaClick stays True until the next MouseDown. Selection
        ' events raised meanwhile, such as those from the grid refresh in Cancella, then only
        ' clear the selection. They do not reload Indice or start another delete.
        If NoGrigliaClick = True Then
            Griglia.ClearSelection()
            Exit Sub
        End If
        ' Setting Indice fires Indice_TextChanged, which reselects the row holding that value
        ' through TrovaRowSelezionata.
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        NoGrigliaClick = False
        '****************************************************
        'Se siamo su una cella che contiene un Button
        '****************************************************
        Dim Red As Long                         'Variabile linea rossa
        Dim RigaCorrente As Long                'Variabile riga corrente che sto verificando
        Dim PuntatoreIndice As New Point()      'Variabile che gestisce la cella della griglia
        PuntatoreIndice = Griglia.CurrentCellAddress
        If PuntatoreIndice.X = 14 Then
            ' Set before Cancella, so any SelectionChanged raised during the delete and refresh
            ' goes through the NoGrigliaClick branch.
            NoGrigliaClick = True
            ' The scroll position and row number are taken before Cancella rebuilds the grid with
            ' AggiornaGrigliaArticoli and clears the selection.
            Red = Griglia.FirstDisplayedScrollingRowIndex
            RigaCorrente = Griglia.CurrentRow.Index
            'Richiamo la routine per la cancellazione di un articolo
            Cancella(FunzioniGenerali.ConvertiInStringa(Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue))
            ' Restored only when nonzero, since 0 is already the top. For example, if row 30 was
            ' first visible and row 35 was current, the view returns to row 30 and row 35 is
            ' reselected. After a delete, row 35 now holds the row that followed the deleted one,
            ' if the order is unchanged. An index past the end raises an error that On Error
            ' Resume Next skips.
            If Red <> 0 Then Griglia.FirstDisplayedScrollingRowIndex = Red
            If RigaCorrente <> 0 Then
                Griglia.Rows(RigaCorrente).Selected = True
                Indice.Text = Griglia.Rows(RigaCorrente).Cells(0).FormattedValue
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Builds one message listing each warehouse's stock of the article. It joins
    ''' TabellaMagazziniAssociataArticoli to TabellaMagazzini on the warehouse code and orders the
    ''' rows by that code. No box appears when no row matches.
    ''' </summary>
    Public Sub VisualizzaMsgBoxSaldi(ByVal CodiceArticoloTMP As String)
        Dim Comando As New OleDbCommand
        Dim Rec As OleDbDataReader
        Dim Tstr As String = "Giacenze per Magazzino: " & vbNewLine & vbNewLine
        Dim QtaMovimenti As Double
        Dim Query As String = "Select TabellaMagazziniAssociataArticoli.Indice, TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato, TabellaMagazziniAssociataArticoli.CodiceMagazzino, " & _
                    "TabellaMagazzini.Descrizione, TabellaMagazziniAssociataArticoli.Qta, TabellaMagazziniAssociataArticoli.Attivo " & _
                    "From TabellaMagazziniAssociataArticoli INNER JOIN TabellaMagazzini ON TabellaMagazzini.Codice = TabellaMagazziniAssociataArticoli.CodiceMagazzino " & _
                    "WHERE TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloTMP)) & "' " & _
                    "ORDER BY TabellaMagazziniAssociataArticoli.CodiceMagazzino "
        ' In cloud mode the query text goes through FunzioniGenerali.TraduciQueryPerSQL before it
        ' runs on the same connection.
        If g_ArchivioinCloud Then Query = FunzioniGenerali.TraduciQueryPerSQL(Query)
        Comando.CommandText = Query
        Comando.Connection = ConnessioneDB
        Rec = Comando.ExecuteReader
        If Rec.HasRows Then
            While Rec.Read
                ' A null Qta is shown as 0, so every matched warehouse still gets a line.
                If IsDBNull(Rec("Qta")) Then
                    QtaMovimenti = 0
                Else
                    QtaMovimenti = Rec("Qta")
                End If
                ' FormatNumber uses g_DecimaliQta decimals. For example, warehouse M1 "Main" with
                ' Qta 12.5 and g_DecimaliQta = 2 adds "M1 - Main: 12.50", using the system's
                ' decimal sign, and each line ends with CR+LF.
                Tstr = Tstr & Rec("CodiceMagazzino") & " - " & Rec("Descrizione") & ": " & FormatNumber(QtaMovimenti, g_DecimaliQta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & vbCr & vbLf
            End While
            MsgBox(Tstr)
        End If
        Rec.Close()
    End Sub

    Private Sub Griglia_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The hand cursor marks column 14, the cell where a click starts a delete in Griglia_Click.
    ''' Leaving a cell restores the default cursor.
    ''' </summary>
    Private Sub Griglia_CellMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        If e.ColumnIndex = 14 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' When called from the counter (g_ChiamaArticoloDaBanco), a double click returns the chosen
    ''' index in g_IndiceArticolo and closes the form. Otherwise it opens the sheet as Enter does,
    ''' but leaves g_AperturaConInvio unchanged.
    ''' </summary>
    Private Sub Griglia_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.DoubleClick
        If Val(Indice.Text) <> 0 Then
            If g_ChiamaArticoloDaBanco Then
                'Se F_Magazzino è stato chiamato dal banco per il recupero dell'articolo da inserire sulla riga, 
                'faccio la restituisco la 'g_IndiceArticolo' e chiudo la form
                g_IndiceArticolo = Val(Indice.Text)
                Close()
            Else
                g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
                g_RigaSelezionataMagazzino = Griglia.CurrentRow.Index
                g_IndiceArticolo = Val(Indice.Text)
                'Apre la scheda articolo cliccato due volte
                F_SchedaArticolo.Close()
                F_SchedaArticolo.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The value in Indice drives the grid selection: 0 or non-numeric text clears it, and any
    ''' other value selects the matching row. Errors are skipped.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        'Gestione Evento TextChanged sul campo Indice
        On Error Resume Next
        If Val(Indice.Text) = 0 Then
            Griglia.ClearSelection()
        Else
            ' TrovaRowSelezionata returns 0 when no row matches, so an unknown index selects the
            ' first row. For example, Indice "57" with 57 in column 0 of row 3 selects row 3.
            Griglia.Rows(TrovaRowSelezionata(Val(Indice.Text))).Selected = True
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Scans the rows from the top, comparing the formatted column-0 value with IndiceTMP. The
    ''' first match wins, and the result is 0 for no match or an empty grid.
    ''' </summary>
    Public Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer
        'Trova la riga su cui è posizionato il row Selezionato
        On Error Resume Next
        Dim RigaSelezionata As Integer = 0
        Dim kk As Integer
        For kk = 0 To Griglia.RowCount - 1
            If Griglia.Rows(kk).Cells(0).FormattedValue = IndiceTMP Then
                RigaSelezionata = kk
                Exit For
            End If
        Next
        On Error GoTo 0
        Return RigaSelezionata
    End Function

    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim Tasto As Short = Asc(e.KeyChar)
        If Tasto = 27 Then PulisciCampi()   'Premendo Esc viene azzerato il filtro di ricerca
    End Sub

    ''' <summary>
    ''' Clears the selection, then stores whatever sort Griglia.SortedColumn holds when this event
    ''' runs.
    ''' </summary>
    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        PulisciCampi()
        SalvaOrdinamentoGriglia(Name, Griglia.Name, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Keeps one TabellaOrdinamentoGriglia row per form and grid pair. It stores the sorted column
    ''' index, its bound property name and the order, inserting the row the first time and updating
    ''' it afterwards. An unsorted grid saves nothing.
    ''' </summary>
    Public Sub SalvaOrdinamentoGriglia(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)
        Dim Comando As New OleDbCommand
        Dim Rec As OleDbDataReader
        If Griglia.SortedColumn Is Nothing Then Exit Sub
        'Apparentemente non esiste l'impostazione di ordinamento per questa form e griglia, inseriscila
        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = '" & FunzioniGenerali.ConvertiInStringa(NomeForm) & "' and Griglia = '" & FunzioniGenerali.ConvertiInStringa(NomeGriglia) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rec = Comando.ExecuteReader
        ' The lookup result decides between INSERT and UPDATE.
        Rec.Read()
        If Rec.HasRows = False Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NomeForm) & "',"
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(NomeGriglia) & "',"
            ' Columns(n).DataGridView is the grid itself, so the value saved is the index of the
            ' sorted column, which is not necessarily the clicked column n.
            g_Comando = g_Comando + "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Griglia.SortedColumn.DataPropertyName) & "',"
            ' SortOrder is None = 0, Ascending = 1, Descending = 2, so subtracting 1 stores 0 for
            ' ascending and 1 for descending.
            g_Comando = g_Comando & "" & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando = g_Comando & ")"
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando = g_Comando & "Form = '" & FunzioniGenerali.ConvertiInStringa(NomeForm) & "', "
            g_Comando = g_Comando & "Griglia = '" & FunzioniGenerali.ConvertiInStringa(NomeGriglia) & "', "
            g_Comando = g_Comando & "Colonna = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando = g_Comando & "NomeColonnaDB = '" & FunzioniGenerali.ConvertiInStringa(Griglia.SortedColumn.DataPropertyName) & "', "
            g_Comando = g_Comando & "Ordinamento = " & Val(Griglia.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "
            g_Comando = g_Comando & "WHERE Form = '" & FunzioniGenerali.ConvertiInStringa(NomeForm) & "' and Griglia = '" & FunzioniGenerali.ConvertiInStringa(NomeGriglia) & "'"
        End If
        ' The reader is closed before the same command runs the write on the shared connection.
        Rec.Close()
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes an article. It checks the selection and asks for confirmation, and asks for typed
    ''' confirmation too when ArticoloUtilizzato reports the article in use. It then clears the
    ''' related tables, unlinks document lines, removes attachments and the image, logs the action
    ''' and refreshes the grid.
    ''' </summary>
    Public Sub Cancella(ByVal CodiceArticoloSelezionato As String)
        'Routine per la cancellazione di un articolo (Incluso dalla griglia F12)
        Dim ComandoLocale As New OleDbCommand
        Dim ComandoCloud As New OleDbCommand
        Dim QueryTutte As String, Serratura As String
        ' Both values are needed: the code drives the DELETE statements and Indice drives the
        ' image removal.
        If Val(Indice.Text) = 0 Or CodiceArticoloSelezionato = "" Then
            MsgBox("Selezionare l'articolo da cancellare!", vbCritical)
            Exit Sub
        End If
        ' Answering No also clears Indice and the grid selection.
        If MsgBox("Attenzione, cancellare l'articolo selezionato?", vbQuestion + vbYesNo) = MsgBoxResult.No Then
            Indice.Text = ""
            Griglia.ClearSelection()
            Exit Sub
        End If
        If FunzioniGenerali.ArticoloUtilizzato(Trim(CodiceArticoloSelezionato)) Then
            'Articolo utilizzato, richiesta secondo livello autorizzazione
            MsgBox("Attenzione, l'articolo è stato utilizzato, pertanto non è consigliato cancellarlo definitivamente." & vbNewLine & vbNewLine & "Se lo si vuole rendere obsoleto è consigliato disattivarlo ...", vbExclamation)
            If MsgBox("Procedere ugualmente con la cancellazione?", vbQuestion + vbYesNo + vbDefaultButton2) = MsgBoxResult.No Then Exit Sub
            ' The input is trimmed and uppercased, so " confermo " is accepted. A cancelled
            ' InputBox returns an empty string and gets the "not confirmed" message.
            Serratura = InputBox("Per confermare l'operazione di cancellazione definitiva dell'articolo digitare ""CONFERMO"" nel campo sottostante:", "Conferma")
            If UCase(Trim(Serratura)) <> "" Then
                If UCase(Trim(Serratura)) <> "CONFERMO" Then
                    MsgBox("Errore di digitazione, operazione annullata!", vbExclamation)
                    Exit Sub
                End If
            Else
                MsgBox("Cancellazione dell'articolo non confermata!", vbExclamation)
                Exit Sub
            End If
        End If
        '------------------------
        QueryTutte = ""
        Cursor = Cursors.WaitCursor
        ' In cloud mode Semaforo("Rosso") is set before the work. Both the Catch and the success
        ' path set it back to Verde.
        If g_ArchivioinCloud Then Semaforo("Rosso")
        Try
        'Cancella record principale da TabellaArticoli
        g_Comando = "DELETE from TabellaArticoli where Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'Cancella i codici effettivamente a barre dalla TabellaCodiciABarre
        g_Comando = "DELETE from TabellaCodiciABarre where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'Cancella i codici effettivamente FatturaPA
        g_Comando = "DELETE from TabellaCodiciFatturaPA where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'Cancella tutti gli storici articoli
        g_Comando = "DELETE from TabellaMovimentiArticoli where Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'Cancella i record dalla TabellaMagazziniAssociataArticoli
        g_Comando = "DELETE from TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'Cancella tutti gli articoli della distinta base dalla TabellaDistintaBase in cui compare l'articolo da cancellare
        g_Comando = "DELETE from TabellaDistintaBase where CodiceArticolo = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "' or CodiceArticoloComposto = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'FORNITORI
        'Cancella tutti i fornitori associati all'articolo
        g_Comando = "DELETE from TabellaFornitoriArticoli where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'LOTTI
        'Cancella tutti i lotti associati all'articolo
        g_Comando = "DELETE from TabellaLotti where CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "'"
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        'Effettui la query.
        g_Comando = "UPDATE TabellaRighe SET Articolo = 0 WHERE Codice = '" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & "' "
        QueryTutte = QueryTutte & g_Comando & ";"
        If g_ArchivioinCloud = False Then
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ComandoLocale.ExecuteNonQuery()
            ComandoLocale.Dispose()
        End If
        '----------------------------------------------------------------------------
        If g_ArchivioinCloud And QueryTutte <> "" Then
            QueryTutte = FunzioniGenerali.TraduciQueryPerSQL(QueryTutte)
            ComandoCloud.CommandText = QueryTutte
            ComandoCloud.Connection = ConnessioneDB
            ComandoCloud.ExecuteNonQuery()
            ComandoCloud.Dispose()
        End If
        'Cancella eventuali allegati
        CancellaAllegati()
        'Cancella l'immagine dell'articolo
        CancellaImmagine(Val(Indice.Text))
        Catch ex As Exception
            If g_ArchivioinCloud Then Semaforo("Verde")
            Cursor = Cursors.Default
            MsgBox("Errore durante la cancellazione dell'articolo: " & ex.Message, vbCritical)
            Exit Sub
        End Try
        If g_ArchivioinCloud Then Semaforo("Verde")
        If g_DisabilitaLogOperazioni = False Then FunzioniGenerali.ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione scheda articolo (" & FunzioniGenerali.ConvertiInStringa(Trim(CodiceArticoloSelezionato)) & ") da elenco", False)
        ' The grid is rebuilt before g_RigaSelezionataMagazzino and the fields are reset. When the
        ' delete came from Griglia_Click, that method restores the scroll and row afterwards.
        AggiornaGrigliaArticoli()
        F_MsgBox.Show()
        g_RigaSelezionataMagazzino = 0
        PulisciCampi()
    End Sub

    ''' <summary>
    ''' Removes the image rows of type ImmagineArticolo whose indiceAssociato equals the given
    ''' article index.
    ''' </summary>
    Public Sub CancellaImmagine(ByVal IndiceTMP As Long)
        Dim Comando As New OleDbCommand
        g_Comando = "DELETE from TabellaImmagini where indiceAssociato = " & IndiceTMP & " and tipo = 'ImmagineArticolo' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

#End Region

End Class
