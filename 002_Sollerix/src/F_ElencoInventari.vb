' Shows the records of TabellaInventario in a grid, filtered by an optional date range on
' DataRiferimentoInventario, and lets the user open a record, print the list or export it as
' delimited text. AggiornaGriglia is the central routine: the form load, the reset button, every
' calendar pick and every valid date typed all rebuild the query and the grid columns through it.
' The hidden first column holds each row's Indice, which selection copies into the Indice box and
' double-click passes to F_Inventario through g_IndiceInventario. Printing fills TabellaStampa
' with fixed-width text lines built from the visible columns, and both export handlers write one
' line per grid row. Globals set elsewhere (g_PrimaRigaVisualizzata,
' g_RigaSelezionataElencoSchedeProduzione) are read once on activation to restore the scroll
' position and the selected row.
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Linq
Imports System.Windows.Forms
Public Class F_ElencoInventari
    Private Sub F_ElencoInventari_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Size is restored only when the shared ResizeForm.ini exists. "No" applies the stored
        ' width and height and centres the form in the working area, "Si" maximizes it, and any
        ' other value keeps the designer size.
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the form: with a working area 1000 high and a form 600
                ' high, Top = 500 - 300 = 200.
                Me.Top = ((My.Computer.Screen.WorkingArea.Height \ 2) - (Me.Height \ 2))
                Me.Left = ((My.Computer.Screen.WorkingArea.Width \ 2) - (Me.Width \ 2))
            Else
                If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                   Me.WindowState = FormWindowState.Maximized
                End If
            End If
        End If
    End Sub
    Private Sub F_ElencoInventari_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Errors are ignored here, so a stored row index that no longer exists after a reload is
        ' skipped instead of raising.
        On Error Resume Next
        ' The flag asks for one reload when the form regains focus. It is cleared afterwards so
        ' later activations do not query again.
        If g_AggiornaF_ElencoSchedeProduzioneInActivated Then
            AggiornaGriglia()
            g_AggiornaF_ElencoSchedeProduzioneInActivated = False
        End If
        ' Zero means nothing to restore, so row 0 can never be requested this way. Each value is
        ' used once and then reset.
        If g_PrimaRigaVisualizzata <> 0 Then
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            g_PrimaRigaVisualizzata = 0
        End If
        ' The row is selected and its hidden Indice value copied into the Indice box, so a
        ' following double-click opens that record.
        If g_RigaSelezionataElencoSchedeProduzione <> 0 Then
            Griglia.Focus()
            Griglia.ClearSelection()
            Griglia.Rows(g_RigaSelezionataElencoSchedeProduzione).Selected = True
            Indice.Text = Griglia.Rows(g_RigaSelezionataElencoSchedeProduzione).Cells(0).FormattedValue
            Griglia.Focus()
            g_RigaSelezionataElencoSchedeProduzione = 0
        End If
        On Error GoTo 0
    End Sub
    Private Sub F_ElencoInventari_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Size and window state go to SalvaDimensioniDelForm on every close, whatever caused it.
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    End Sub
    Private Sub F_F_ElencoInventari_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix" & Space(4) & "-" & Space(4) & "Elenco Inventari"
        ' The title names the company database for Access and local SQL Server. SQLServerRemoto
        ' adds nothing.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & Space(4) & "-" & Space(4) & "Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text = Me.Text & Space(4) & "-" & Space(4) & "Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case "SQLServerRemoto"
        End Select

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black     
        ' Set before the first AggiornaGriglia, so the initial list starts at 1 January of the
        ' current year. Al is left untouched, so only this lower bound applies unless Al already
        ' holds a valid date.
        Dal.Text = "01/01/" & Now.Year
        AggiornaGriglia()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Sub PulisciCampiGriglia()
        On Error Resume Next

        Indice.Text = ""
        Griglia.ClearSelection()
        On Error GoTo 0
    End Sub

    Sub AggiornaGriglia()
        Dim Sql As String
        Griglia.Visible = False
        ' Clearing the data source and dropping every column stops the seven columns inserted
        ' below from piling up on each call. Hiding the grid avoids repaints while it is rebuilt.
        Griglia.DataSource = Nothing :  Griglia.RowCount = 1 : Griglia.CurrentCell = Nothing : Griglia.ColumnCount = 0 : Griglia.Refresh()

        ' Without this, Select * would add a column for every field besides the seven defined
        ' below.
        Griglia.AutoGenerateColumns = False
        ' "Indice > 0" gives the query a WHERE clause, so each date filter can simply be appended
        ' with "and".
        Sql = "Select * From TabellaInventario WHERE Indice > 0 "
        ' There are four cases. Both dates valid gives an inclusive range, only Dal valid gives a
        ' lower bound, only Al valid gives an upper bound, and neither adds no date filter. The
        ' dates go into the SQL as text inside datevalue().
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            Sql = Sql & " and DataRiferimentoInventario >= datevalue( '" & Dal.Text &  "') " & " and DataRiferimentoInventario <= datevalue( '" & Al.Text &  "') "
        End If
        If IsDateCris(Dal.Text) And Not IsDateCris(Al.Text) Then Sql = Sql & " and DataRiferimentoInventario >= datevalue( '" & Dal.Text &  "') "
        If Not IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then Sql = Sql & " and DataRiferimentoInventario <= datevalue( '" & Al.Text &  "') "
        ' Newest reference date first. The grid keeps this order because sorting is disabled
        ' below.
        Sql = Sql & " ORDER BY DataRiferimentoInventario DESC "

        ' For the cloud archive, the Access-style text, including datevalue, is passed through
        ' TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud Then
            Sql = TraduciQueryPerSQL(Sql)
        End If

        ' A failure while filling or setting up columns shows only the message. Execution then
        ' continues below, so the grid becomes visible with whatever columns were already
        ' inserted.
        Try
            Dim tabella As New DataSet()
            Dim adaptcontatti As New OleDbDataAdapter(Sql, ConnessioneDB)
            adaptcontatti.Fill(tabella, "TabellaInventario")

            ' Column 0 carries the record key. It is hidden after loading, and its FormattedValue
            ' is what Griglia_Click and the Activated handler copy into Indice.
            Dim colonnaIndice As New DataGridViewTextBoxColumn()
            colonnaIndice.DataPropertyName = "Indice"
            colonnaIndice.HeaderText = "Indice"
            colonnaIndice.Name = "Indice"

            Dim colonnaCodice As New DataGridViewTextBoxColumn()
            colonnaCodice.DataPropertyName = "CodiceInventario"
            colonnaCodice.HeaderText = "Codice"
            colonnaCodice.Name = "CodiceInventario"
            colonnaCodice.Width = 80

            Dim colonnaTipoInventario As New DataGridViewTextBoxColumn()
            colonnaTipoInventario.DataPropertyName = "TipoInventario"
            colonnaTipoInventario.HeaderText = "Tipo"
            colonnaTipoInventario.Name = "TipoInventario"
            colonnaTipoInventario.Width = 160
            
            Dim colonnaNumero As New DataGridViewTextBoxColumn()
            colonnaNumero.DataPropertyName = "NumeroInventario"
            colonnaNumero.HeaderText = "N°"
            colonnaNumero.Name = "NumeroInventario"
            colonnaNumero.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            colonnaNumero.Width = 50

            Dim colonnaData As New DataGridViewTextBoxColumn()
            colonnaData.DataPropertyName = "DataInventario"
            colonnaData.HeaderText = "Data"
            colonnaData.Name = "DataInventario"
            colonnaData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Both date columns borrow the Indice box's background colour.
            colonnaData.DefaultCellStyle.BackColor = Indice.BackColor
            colonnaData.Width = 100

            Dim colonnaDataRif As New DataGridViewTextBoxColumn()
            colonnaDataRif.DataPropertyName = "DataRiferimentoInventario"
            colonnaDataRif.HeaderText = "Data Rif."
            colonnaDataRif.Name = "DataRiferimentoInventario"
            colonnaDataRif.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            colonnaDataRif.DefaultCellStyle.BackColor = Indice.BackColor
            colonnaDataRif.Width = 100

            Dim colonnaAnnotazioni As New DataGridViewTextBoxColumn()
            colonnaAnnotazioni.DataPropertyName = "Annotazioni"
            colonnaAnnotazioni.HeaderText = "Annotazioni"
            colonnaAnnotazioni.Name = "Annotazioni"
            ' With Fill, this column takes the remaining width. PreparaStampa reads the actual
            ' Width, so its printed width follows the screen.
            colonnaAnnotazioni.Width = 736
            colonnaAnnotazioni.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' Insertion order fixes the indices 0 to 6. Cells(0) elsewhere depends on Indice
            ' staying at position 0.
            Griglia.Columns.Insert(0, colonnaIndice)
            Griglia.Columns.Insert(1, colonnaCodice)
            Griglia.Columns.Insert(2, colonnaTipoInventario)
            Griglia.Columns.Insert(3, colonnaNumero)
            Griglia.Columns.Insert(4, colonnaData)
            Griglia.Columns.Insert(5, colonnaDataRif)
            Griglia.Columns.Insert(6, colonnaAnnotazioni)
            ' Binding happens after the columns exist. Each column finds its field through
            ' DataPropertyName.
            Griglia.DataSource = tabella.Tables("TabellaInventario").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try
        ' The guard covers a failed load that left no columns.
        If Griglia.ColumnCount > 0 Then Griglia.Columns(0).Visible = False
        For i As Integer = 0 To Griglia.ColumnCount -    1
            ' NotSortable stops header clicks from re-sorting, so rows stay in the query's order.
            Griglia.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Griglia.Visible = true
        ' Any selection made during binding is removed. When a selection is cleared,
        ' SelectionChanged runs PulisciCampiGriglia and empties Indice.
        Griglia.ClearSelection()
    End Sub
  
    Private Sub ResetDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetDate.Click
        ' With both boxes empty, AggiornaGriglia adds no date filter and lists every record.
        Dal.Text = ""  :  Al.Text = ""
        AggiornaGriglia()
    End Sub
    
    Private Sub Dal_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Dal.DoubleClick
        ' The calendar exchanges its date through g_DataSelezionata: it is preset with the current
        ' text, and a non-empty result replaces it. The grid reloads even when the dialog returns
        ' nothing.
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        AggiornaGriglia()
        On Error GoTo 0
    End Sub

    Private Sub Dal_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Dal.KeyUp
        ' The grid reloads after a keystroke only when the text is a valid date or empty, so
        ' partly typed dates do not trigger queries.
        If IsDateCris(Dal.Text) Or Dal.Text = "" Then AggiornaGriglia()
    End Sub

    Private Sub Al_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Al.DoubleClick
        On Error Resume Next
        ' Mirrors Dal_DoubleClick for the upper bound of the range.
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        AggiornaGriglia()
        On Error GoTo 0
    End Sub

    Private Sub Al_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Al.KeyUp
        ' Same rule as Dal_KeyUp, applied to the upper bound.
        If IsDateCris(Al.Text) Or Al.Text = "" Then AggiornaGriglia()
    End Sub
    
    Private Sub Griglia_Click(sender As Object, e As EventArgs) Handles Griglia.Click
        On Error Resume Next
        ' Exits when nothing is selected or the grid has at most one column, for example after a
        ' failed load. The key is then read from CurrentRow.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub
        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        On Error GoTo 0
    End Sub
    Private Sub Griglia_DoubleClick(sender As Object, e As EventArgs) Handles Griglia.DoubleClick
        ' Val turns an empty or non-numeric Indice into 0, which opens nothing. Closing the
        ' default instance first makes an already open F_Inventario reopen rather than just come
        ' to the front.
        If Val(Indice.Text) <> 0 Then
            g_IndiceInventario = Val(Indice.Text)
            F_Inventario.Close()
            F_Inventario.Show()
        End If
    End Sub
    Private Sub Griglia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Griglia.KeyPress
        Dim tasto As Short
        ' Key code 27 is Escape, which clears the selection and the Indice box.
        tasto = Asc(e.KeyChar)
        If tasto = 27 Then
            PulisciCampiGriglia()
        End If
    End Sub
    Private Sub Griglia_KeyDown(sender As Object, e As KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True ' disabilita suono
    End Sub
    Private Sub Griglia_SelectionChanged(sender As Object, e As EventArgs) Handles Griglia.SelectionChanged
        If Griglia.SelectedRows.Count > 0 Then
            ' Reuses the click logic with placeholder arguments, which Griglia_Click never reads.
            Griglia_Click("", me.AcceptButton)
        Else    
            PulisciCampiGriglia()
        End If
    End Sub
    Private Sub Stampa_Click(sender As Object, e As EventArgs) Handles Stampa.Click
        ' The report name is set first. PreparaStampa must finish filling TabellaStampa before the
        ' preview opens.
        g_ReportStampa	= "StampaGenericaV"
        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default         
    End Sub

    Sub PreparaStampa()
        ' LunghezzaPagina is the divisor that turns a column's pixel width into a character count.
        ' For example, 160 / 7 = 22.86 rounds to 23 characters, and 80 / 7 = 11.43 rounds to 11.
        Dim Comando As New OleDb.OleDbCommand, LunghezzaPagina As Long, Dimensione As Integer, Riga As Integer, Colonna As Integer
        Dim Testo As String, Valore As String
        ' Svuota la Tabella Appo
        LunghezzaPagina = 7
        ' TabellaStampa is emptied first, so the preview holds only this list. Rows are then added
        ' in order: print date, separator, bold header, one line per grid row, closing separator.
        g_Comando   = "DELETE from TabellaStampa "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        
        Testo     = "Data di stampa: " & Now.Date
        g_Comando = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando = g_Comando & "VALUES ('" & ConvertiInStringa(Testo) & "', '" & ConvertiTrueFalse(False) & "')"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose() 
        Testo = "------------------------------------------------------------------------------------------------------------"
        g_Comando   = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando   = g_Comando & "VALUES ('" & ConvertiInStringa(Testo) & "', " & ConvertiTrueFalse(False) & ")"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Intestazioni Colonne
        If Griglia.Rows.Count > 0 Then
            ' The header and body lines are added only when the grid has rows.
            Testo = ""
            ' Riempe la variabile Appo della Funzione con il Titolo delle Colonne e la Larghezza corrispondente per la Stampa
            For Colonna = 0 To Griglia.ColumnCount - 1
                ' The hidden Indice column is skipped. Each visible header is padded or cut by
                ' LSet to width/7 characters and followed by "|". For example, "Codice" at width
                ' 80 becomes "Codice     |".
                If Griglia.Columns(Colonna).Visible = True Then
                    Testo = Testo & LSet(Griglia.Columns(Colonna).HeaderText, Int(Griglia.Columns(Colonna).Width) / LunghezzaPagina) & "|"
                End If
            Next
            g_Comando   = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
            ' Mid keeps each stored line to at most 255 characters. Anything past that is cut off.
            g_Comando   = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(Testo, 1, 255)) & "', " & ConvertiTrueFalse(True) & ")"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
            ' Estrae il Flexgrid
            For Riga = 0 To Griglia.RowCount - 1
                Testo = ""	
                ' Costruisce la riga da stampare (con le colonne serrate in funzione del valore ricavato in precedenza, e relativo ad ogni testata di colonna
				
                For Colonna = 0 To Griglia.ColumnCount - 1
                    ' Dimensione is computed for every column but used only for visible ones.
                    Dimensione = Int(Griglia.Columns(Colonna).Width) / LunghezzaPagina
                    If Griglia.Columns(Colonna).Visible = True Then
					
                        ' Alignment decides the padding: NotSet is left-aligned with LSet,
                        ' MiddleRight is right-aligned with RSet, and MiddleCenter is centred. A
                        ' column with any other alignment adds nothing to the line.
                        If  Griglia.Columns(Colonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                            Valore = Griglia.Rows(Riga).Cells(Colonna).FormattedValue
                            Testo = Testo & LSet(Valore, Dimensione) & "|"
                        End If
                        If  Griglia.Columns(Colonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                            Valore = Griglia.Rows(Riga).Cells(Colonna).FormattedValue
                            Testo = Testo & RSet(Valore, Dimensione) & "|"
                        End If               
                        If  Griglia.Columns(Colonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            Valore 		= Griglia.Rows(Riga).Cells(Colonna).FormattedValue
                            ' Centring example: width 7 and value "12" give (7-2)/2 = 2.5, which
                            ' Space rounds to 2. The result is "  12", padded by LSet to "  12
                            ' ". A value wider than the column gets no lead spaces and is
                            ' truncated.
                            Testo 		= Testo & LSet(Space(Math.Max(0, (Dimensione - Len(Valore)) / 2)) & Valore, Dimensione) & "|"
                        End If 	
                    End If
                Next
                ' Riga Appo con tutte le informazioni da passare al Report in stampa
                g_Comando   = "INSERT INTO TabellaStampa (Descrizione, Grassetto) "
                ' Each grid row becomes one non-bold TabellaStampa record.
                g_Comando   = g_Comando & "VALUES ('" & ConvertiInStringa(Mid(Testo, 1, 255)) & "', " & ConvertiTrueFalse(False) & ")"
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            Next Riga
        End If
		
        ' Fine della Stampa
        Testo = "------------------------------------------------------------------------------------------------------------"
        ' The closing separator is written even when the grid had no rows.
        g_Comando   = "INSERT INTO TabellaStampa (Descrizione, Grassetto)"
        g_Comando   = g_Comando & "VALUES ('" & ConvertiInStringa(Testo) & "', " & ConvertiTrueFalse(False) & ")"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose() 
    End Sub

    Private Sub EsportaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaToolStripMenuItem.Click
        'esportazione del file in formato .txt
        'verifica che il prodotto sia attivato o meno
        Dim errorshowsave As Boolean
        ' This menu export needs an activated licence, always uses Tab as separator and writes a
        ' log entry. The Esporta button below differs in these three points.
        On Error GoTo ExportError_EsportaFileTXT
        Dim valore As String
        Dim rigarecord As Integer
        Dim colonna As Integer
        Dim nomefilename As String
        Dim delimitatore As String = ""
        Dim tipodelim As String = ""
        ' In demo mode a message appears and the licence form opens modally. The export is
        ' abandoned.
        If g_Attivato = False Then 'funzione volutamente disattiva per la demo
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        'verifica se sono presenti delle righe
        If Griglia.RowCount = 0 Then
            ' With an empty grid, nothing is exported and no file dialog appears.
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            'carica il separatore TAB
            tipodelim = vbTab
        End If


        ' The bar advances once per written line and is reset later by
        ' TimerProgressBarEsportazione.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' Cancelling the dialog exits before any file is created.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nomefilename = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()	

        ' CreateText overwrites an existing file with the same name.
        Dim file_esportazione As StreamWriter = File.CreateText(nomefilename)
        For rigarecord = 0 To Griglia.RowCount - 1
            delimitatore = ""
            valore = ""

            For colonna = 0 To Griglia.ColumnCount - 1
                ' Only visible, non-image cells are written, so the hidden Indice is not exported.
                ' Boolean cells become "1" or "0". Other values are trimmed and passed through
                ' PulisciStringaPerEsportazioniInTXT.
                If Griglia.Columns(colonna).Visible = True And Not Griglia.Rows(rigarecord).Cells(colonna).FormattedValueType.Name = "Image" Then
                    If Griglia.Rows(rigarecord).Cells(colonna).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(rigarecord).Cells(colonna).FormattedValue = "True" Then
                            valore = "1"
                        Else
                            valore = "0"
                        End If
                    Else
                        valore = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(rigarecord).Cells(colonna).FormattedValue))
                    End If
                    ' The first value starts the line, and each later value is prefixed with the
                    ' separator.
                    If delimitatore = "" Then
                        delimitatore = valore
                    Else
                        delimitatore = delimitatore & tipodelim & valore
                    End If
                End If

            Next
            file_esportazione.WriteLine(delimitatore)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint during long exports.
            Application.DoEvents()
        Next
        file_esportazione.Close()
        ' The log entry is skipped when g_DisabilitaLogOperazioni is set.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Esportato elenco inventari", False)
        Me.Cursor = Cursors.Default
        If errorshowsave = False Then MsgBox("Esportazione completata!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
        ' The timer clears the bar after its interval.
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub

' Error 57 is reported as a file in use: the writer is closed and the export stops. Any other
' error shows the warning only once (errorshowsave), then resumes at the next statement. Because
' errorshowsave is then set, the success message is suppressed.
ExportError_EsportaFileTXT:
        If Err.Number = 57 Then
            ChiudiFileEsportazione(file_esportazione)
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Exit Sub
        Else
            If errorshowsave = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            errorshowsave = True
            Resume Next
        End If
    End Sub
    Private Sub Esporta_Click(sender As Object, e As EventArgs) Handles Esporta.Click
        'esportazione del file in formato .txt
        Dim errorshowsave As Boolean
        On Error GoTo ExportError_EsportaFileTXT
        Dim valore As String
        Dim rigarecord As Integer
        Dim colonna As Integer
        Dim nomefilename As String
        Dim delimitatore As String = ""
        Dim tipodelim As String = ""

        'verifica se sono presenti delle righe
        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        Else
            'verifica se il separatore ha il; o Tab
            If DelimitatorePuntoeVirgola.Checked = True Then tipodelim = ";"
            'carica il separatore TAB
            If DelimitatoreTab.Checked = True Then tipodelim = vbTab
        End If


        ' Progress and file handling follow EsportaToolStripMenuItem_Click, without the licence
        ' check or the log entry.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nomefilename = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()	

        Dim file_esportazione As StreamWriter = File.CreateText(nomefilename)
        For rigarecord = 0 To Griglia.RowCount - 1
            delimitatore = ""
            valore = ""

            For colonna = 0 To Griglia.ColumnCount - 1
                ' The same cell rules as the menu export apply: visible non-image cells only,
                ' Booleans as 1 or 0.
                If Griglia.Columns(colonna).Visible = True And Not Griglia.Rows(rigarecord).Cells(colonna).FormattedValueType.Name = "Image" Then
                    If Griglia.Rows(rigarecord).Cells(colonna).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(rigarecord).Cells(colonna).FormattedValue = "True" Then
                            valore = "1"
                        Else
                            valore = "0"
                        End If
                    Else
                        valore = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(rigarecord).Cells(colonna).FormattedValue))
                    End If
                    If delimitatore = "" Then
                        delimitatore = valore
                    Else
                        delimitatore = delimitatore & tipodelim & valore
                    End If
                End If

            Next
            ' One line is written per grid row, including rows whose line ends up empty.
            file_esportazione.WriteLine(delimitatore)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()
        Next
        file_esportazione.Close()
        Me.Cursor = Cursors.Default
        If errorshowsave = False Then MsgBox("Esportazione completata!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
        TimerProgressBarEsportazione.Start()
        On Error GoTo 0
        Exit Sub

ExportError_EsportaFileTXT:
        ' On error 57 this handler exits without closing the writer. Other errors warn once and
        ' continue.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            Exit Sub
        Else
            If errorshowsave = False Then MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            errorshowsave = True
            Resume Next
        End If
    End Sub
    Private Sub InformazioneEsportazione_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InformazioneEsportazione.Click
        On Error Resume Next
        ' The text reaches F_Informazioni through the g_TestoInformazioni global before the modal
        ' dialog opens.
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' A null writer is ignored, and errors raised while closing are suppressed.
    ''' </summary>
    Private Sub ChiudiFileEsportazione(ByVal file As StreamWriter)
        On Error Resume Next
        If file IsNot Nothing Then file.Close()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Stopping the timer in its own Tick makes it fire once per export.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(sender As Object, e As EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' LabelDal serves as a placeholder over the empty Dal box. Clicking it opens the calendar like
    ''' a double-click, then moves focus into Dal.
    ''' </summary>
    Private Sub LabelDal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelDal.Click
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        AggiornaGriglia()
        Dal.Focus()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' The placeholder hides on focus, and selecting all the text lets typing replace the date.
    ''' </summary>
    Private Sub Dal_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Dal.GotFocus
        LabelDal.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()
    End Sub

    ''' <summary>
    ''' The placeholder shows only when the box is empty. The text is then normalized by
    ''' ConvertiInData and cleared if it is still not a valid date. This does not reload the grid:
    ''' only KeyUp, the calendar and reset do.
    ''' </summary>
    Private Sub Dal_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
        Dal.Text = ConvertiInData(Dal.Text)
        If Not IsDateCris(Dal.Text) Then Dal.Text = ""

    End Sub
    Private Sub Dal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Dal.TextChanged
        ' The placeholder appears only when the box is both empty and unfocused, so text set from
        ' code keeps it in step.
        If Dal.Text = "" And Dal.Focused = False Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same as LabelDal_Click, for the upper date.
    ''' </summary>
    Private Sub LabelAl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelAl.Click
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        AggiornaGriglia()
        Al.Focus()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Mirrors Dal_GotFocus for Al.
    ''' </summary>
    Private Sub Al_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then Al.SelectAll()
    End Sub

    ''' <summary>
    ''' Same normalization as Dal_LostFocus. An invalid date is cleared without reloading the grid.
    ''' </summary>
    Private Sub Al_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
        Al.Text = ConvertiInData(Al.Text)
        If Not IsDateCris(Al.Text) Then Al.Text = ""


    End Sub
    Private Sub Al_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Al.TextChanged
        ' Mirrors Dal_TextChanged for the Al placeholder.
        If Al.Text = "" And Al.Focused = False Then
            LabelAl.Visible = True
        Else
            LabelAl.Visible = False
        End If
    End Sub
    
 End Class
