' Maintains a table of yearly Enasarco values (rate, percentage of the taxable base, ceiling)
' through a set of input boxes and a grid, and also handles a few other settings: logo images,
' clause texts, a dialog for incaricati, and a bulk cleanup of anagrafiche. Selecting a grid row
' copies it into the boxes, and IndiceEnasarco carries the row key. Saving validates the boxes,
' checks that the year is unique with EsistenzaAnnoEnasarco, updates or inserts the row, writes
' the log, and then rebuilds the grid with AggiornaGrigliaEnasarco before clearing the boxes.
' Clicking the image column deletes the row through CancellaEnasarco. The NoGrigliaEnasarcoClick
' flag keeps the Click event that follows a deletion from reloading the deleted row. All SQL runs
' on the shared ConnessioneDB through the shared g_Comando string, and many handlers set the
' shared Modificato flag.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO

Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three statements in a row: it deletes anagrafiche whose three name fields are all empty
    ''' or whose Codice is '10787', then blanks customer data in the documents that match by their
    ''' own stored fields. It reports completion only after all three statements have run.
    ''' </summary>
    Public Sub CancellaAnagraficheAsso()
        Dim Comando As New OleDbCommand
        Me.Cursor = Cursors.WaitCursor
        g_Comando = "DELETE from TabellaAnagrafiche where (RagioneSociale = '' and Nome = '' and Cognome = '') or Codice = '10787' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Each statement reassigns CommandText and Connection on Comando before it executes.
        g_Comando = "UPDATE TabellaDocumenti SET "
        g_Comando &= "IndiceAnagrafica = 0, "
        g_Comando &= "CodiceAnagrafica = '', "
        g_Comando &= "RagioneSociale = '', "
        g_Comando &= "Indirizzo = '', "
        g_Comando &= "Cap = '', "
        g_Comando &= "Comune = '', "
        g_Comando &= "Provincia = '', "
        g_Comando &= "PartitaIva = '', "
        g_Comando &= "CodiceFiscale =  '', "
        g_Comando &= "Stato =  '', "
        g_Comando &= "RagioneSocialeDestinazione = '', "
        g_Comando &= "IndirizzoDestinazione =  '', "
        g_Comando &= "CapDestinazione =  '', "
        g_Comando &= "ComuneDestinazione =  '', "
        g_Comando &= "ProvinciaDestinazione =  '', "
        g_Comando &= "StatoDestinazione =  '', "
        g_Comando &= "TelefonoDestinazione =  '', "
        g_Comando &= "[NoteDestinazione] = '', "
        g_Comando &= "CodiceUfficio = '', "
        g_Comando &= "PEC =  '', "
        g_Comando &= "Cognome = '', "
        g_Comando &= "Nome =  '', "
        g_Comando &= "TipoAnagrafica = '', "
        g_Comando &= "CodiceDestinazione =  '' "
        ' For documents whose own stored name fields are all empty, every copied customer and
        ' destination field is blanked. IndiceAnagrafica <> 0 skips documents that are already
        ' detached.
        g_Comando &= "WHERE IndiceAnagrafica <> 0 and RagioneSociale = '' and Nome = '' and Cognome = '' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Same blanking for documents with CodiceAnagrafica '10787'. RagioneSociale, Cognome and
        ' Nome are left out of the SET list, so these documents keep their name.
        g_Comando = "UPDATE TabellaDocumenti SET "
        g_Comando &= "IndiceAnagrafica = 0, "
        g_Comando &= "CodiceAnagrafica = '', "
        g_Comando &= "Indirizzo = '', "
        g_Comando &= "Cap = '', "
        g_Comando &= "Comune = '', "
        g_Comando &= "Provincia = '', "
        g_Comando &= "PartitaIva = '', "
        g_Comando &= "CodiceFiscale =  '', "
        g_Comando &= "Stato =  '', "
        g_Comando &= "RagioneSocialeDestinazione = '', "
        g_Comando &= "IndirizzoDestinazione =  '', "
        g_Comando &= "CapDestinazione =  '', "
        g_Comando &= "ComuneDestinazione =  '', "
        g_Comando &= "ProvinciaDestinazione =  '', "
        g_Comando &= "StatoDestinazione =  '', "
        g_Comando &= "TelefonoDestinazione =  '', "
        g_Comando &= "[NoteDestinazione] = '', "
        g_Comando &= "CodiceUfficio = '', "
        g_Comando &= "PEC =  '', "
        g_Comando &= "TipoAnagrafica = '', "
        g_Comando &= "CodiceDestinazione =  '' "
        g_Comando &= "WHERE CodiceAnagrafica  = '10787' and IndiceAnagrafica <> 0 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        Me.Cursor = Cursors.Default

        MsgBox("Comando Eseguito!", MsgBoxStyle.Information)
    End Sub


    ''' <summary>
    ''' Blanking IndiceEnasarco makes Val return 0 on the next save, so the save treats the entry as
    ''' new unless a row with Indice 0 exists.
    ''' </summary>
    Public Sub PulisciCampiEnasarco()
        'PULISCE I CAMPI DI INSERIMENTO ENASARCO
        IndiceEnasarco.Text = ""
        AnnoEnasarco.Text = ""
        PercentualeCalcoloEnasarcoProposto.Text = ""
        MassimaleEnasarco.Text = ""
        EnasarcoProposto.Text = ""
        ' ClearSelection can raise SelectionChanged. With no rows selected, that handler calls
        ' this method again, and the second call finds nothing left to clear.
        GrigliaEnasarco.ClearSelection()
    End Sub

    ''' <summary>
    ''' Unchecking wipes any pending input before the panel is disabled. AggiornaGrigliaEnasarco
    ''' also shows the grid only while this box is checked, so the grid and the panel stay in step.
    ''' </summary>
    Private Sub AbilitaGestioneEnasarco_CheckedChanged(sender As Object, e As System.EventArgs) Handles AbilitaGestioneEnasarco.CheckedChanged
        If AbilitaGestioneEnasarco.Checked = True Then
            GroupBoxEnasarco.Enabled = True
            GrigliaEnasarco.Visible = True
        Else
            PulisciCampiEnasarco()
            GroupBoxEnasarco.Enabled = False
            GrigliaEnasarco.Visible = False
        End If
    End Sub

    Private Sub AnnoEnasarco_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles AnnoEnasarco.KeyPress
        ' Enter moves through the boxes in the order Anno, EnasarcoProposto,
        ' PercentualeCalcoloEnasarcoProposto, MassimaleEnasarco, and the last one saves. Setting
        ' Handled for Enter stops the key from reaching the text box.
        If Asc(e.KeyChar) = 13 Then EnasarcoProposto.Focus()
        e.Handled = e.KeyChar = Chr(13)
    End Sub


    Private Sub EnasarcoProposto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles EnasarcoProposto.KeyPress
        If Asc(e.KeyChar) = 13 Then PercentualeCalcoloEnasarcoProposto.Focus()
        ' A period is rewritten as a comma, so typing 22.5 enters 22,5 in the box.
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
        e.Handled = e.KeyChar = Chr(13)
    End Sub


    Private Sub PercentualeCalcoloEnasarcoProposto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeCalcoloEnasarcoProposto.KeyPress
        If Asc(e.KeyChar) = 13 Then MassimaleEnasarco.Focus()
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
        e.Handled = e.KeyChar = Chr(13)
    End Sub

    Private Sub MassimaleEnasarco_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MassimaleEnasarco.KeyPress
        ' Enter on the last box runs the same save as the button. The save handler never reads its
        ' sender or e, so the values passed here only fill the signature.
        If Asc(e.KeyChar) = 13 Then InserisciEnasarco_Click("", AcceptButton)
        If Asc(e.KeyChar) = 46 Then e.KeyChar = ","
        e.Handled = e.KeyChar = Chr(13)
    End Sub

    Private Sub ResetCampiEnasarco_Click(sender As Object, e As System.EventArgs) Handles ResetCampiEnasarco.Click
        'PULISCE I CAMPI DI INSERIMENTO ENASARCO
        PulisciCampiEnasarco()
        AnnoEnasarco.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on every call. Unbinding and dropping all columns first lets
    ''' the fixed Insert positions 0 to 5 below run again without duplicating columns. The grid
    ''' stays hidden while it is rebuilt.
    ''' </summary>
    Public Sub AggiornaGrigliaEnasarco()
        GrigliaEnasarco.Visible = False
        GrigliaEnasarco.DataSource = Nothing
        GrigliaEnasarco.RowCount = 1 : GrigliaEnasarco.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaEnasarco.ColumnCount = 0
        GrigliaEnasarco.Refresh()

        ' With automatic generation off, only the six columns defined below appear, each bound to
        ' its field by DataPropertyName.
        GrigliaEnasarco.AutoGenerateColumns = False

        ' Descending order puts the most recent year on the first row.
        Dim sql As String = "Select * From TabellaMassimaliEnasarco ORDER BY AnnoEnasarco Desc"
        Dim DgCol As DataGridViewColumn
        Dim AdpDB As OleDbDataAdapter
        Dim IDataSet As DataSet
        Dim Larghe As Integer
        Try
            IDataSet = New DataSet
            AdpDB = New OleDbDataAdapter(sql, ConnessioneDB)
            AdpDB.Fill(IDataSet, "TabellaMassimaliEnasarco")

            DgCol = New DataGridViewTextBoxColumn
            DgCol.DataPropertyName = "Indice"
            DgCol.HeaderText = "Indice"
            DgCol.Name = "Indice"

            ' Each column copies the width of its matching input box plus Larghe, which is 0 here.
            ' The data columns also copy the box's alignment.
            Larghe = 0

            Dim E1 = New DataGridViewTextBoxColumn
            E1.DataPropertyName = "AnnoEnasarco"
            E1.HeaderText = "Anno"
            E1.Name = "AnnoEnasarco"
            E1.DefaultCellStyle.BackColor = AnnoEnasarco.BackColor
            E1.DefaultCellStyle.Alignment = AnnoEnasarco.TextAlign
            E1.Width = AnnoEnasarco.Width + Larghe

            Dim E2 = New DataGridViewTextBoxColumn
            E2.DataPropertyName = "EnasarcoProposto"
            E2.HeaderText = "Perc."
            E2.Name = "EnasarcoProposto"
            E2.DefaultCellStyle.Alignment = EnasarcoProposto.TextAlign
            E2.Width = EnasarcoProposto.Width + Larghe

            Dim E4 = New DataGridViewTextBoxColumn
            E4.DataPropertyName = "PercentualeCalcoloEnasarcoProposto"
            E4.HeaderText = "Su % (Imp.)"
            E4.Name = "PercentualeCalcoloEnasarcoProposto"
            E4.DefaultCellStyle.Alignment = PercentualeCalcoloEnasarcoProposto.TextAlign
            E4.Width = PercentualeCalcoloEnasarcoProposto.Width + Larghe


            ' E3 is inserted after E4, so the grid order is Indice, Anno, Perc., Su %, Massimale,
            ' image. GrigliaEnasarco_Click reads cells 0 to 4 into the boxes in exactly that
            ' order.
            Dim E3 = New DataGridViewTextBoxColumn
            E3.DataPropertyName = "MassimaleEnasarco"
            E3.HeaderText = "Massimale"
            E3.Name = "MassimaleEnasarco"
            E3.DefaultCellStyle.Format = g_FormatoValuta
            E3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            E3.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            E3.Width = MassimaleEnasarco.Width + Larghe
            E3.DefaultCellStyle.BackColor = MassimaleEnasarco.BackColor

            ' Unbound image column that shows the same icon on every row. Its position, index 5,
            ' is what the click and mouse-move handlers test to treat it as a delete button.
            Dim E5 As New DataGridViewImageColumn
            E5.Image = PulsantePerImmagine.Image
            E5.DataPropertyName = ""
            E5.HeaderText = ""
            E5.Name = ""
            E5.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            E5.Width = 30

            GrigliaEnasarco.Columns.Insert(0, DgCol)
            GrigliaEnasarco.Columns.Insert(1, E1)
            GrigliaEnasarco.Columns.Insert(2, E2)
            GrigliaEnasarco.Columns.Insert(3, E4)
            GrigliaEnasarco.Columns.Insert(4, E3)
            GrigliaEnasarco.Columns.Insert(5, E5)

            GrigliaEnasarco.DataSource = IDataSet.Tables("TabellaMassimaliEnasarco").DefaultView

        Catch eccezz As Exception
            ' A failing query or fill only shows the message, and execution continues with the
            ' column setup below.
            MessageBox.Show(eccezz.Message)
        Finally
        End Try

        ' Indice is hidden but stays readable through Cells(0). Header sorting is turned off, so
        ' the order from the query stays as loaded.
        GrigliaEnasarco.Columns(0).Visible = False
        GrigliaEnasarco.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaEnasarco.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaEnasarco.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaEnasarco.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        If AbilitaGestioneEnasarco.Checked = True Then GrigliaEnasarco.Visible = True

        ' Clearing the selection after binding leaves no row preselected, so the boxes are not
        ' filled by the reload.
        GrigliaEnasarco.ClearSelection()

    End Sub

    ''' <summary>
    ''' Returns True, after showing the error itself, when a row other than IndiceTMP already has
    ''' the year. Excluding its own Indice lets an edit keep its year: editing Indice 7 with year
    ''' 2023 matches only other 2023 rows, and a new entry passes 0.
    ''' </summary>
    Public Function EsistenzaAnnoEnasarco(AnnoTMP As Long, IndiceTMP As Long) As Boolean
        Dim ComandoTMP As New OleDbCommand
        Dim Trovato As Boolean = False
        Dim LeggiRisultatiTMP As OleDbDataReader

        g_Comando = "Select Indice FROM TabellaMassimaliEnasarco where AnnoEnasarco = " & AnnoTMP & " and Indice <> " & IndiceTMP & ""
        ComandoTMP.CommandText = g_Comando
        ComandoTMP.Connection = ConnessioneDB
        LeggiRisultatiTMP = ComandoTMP.ExecuteReader
        If LeggiRisultatiTMP.HasRows Then
            LeggiRisultatiTMP.Read()
            Trovato = True
            MsgBox("Attenzione l'aliquota Enasarco è già presente per l'anno impostato, impossibile memorizzare!", MsgBoxStyle.Critical)
        End If
        LeggiRisultatiTMP.Close()
        Return Trovato
    End Function

    ''' <summary>
    ''' Checks run in order, and only the first failure is reported, with focus moved to that box.
    ''' The year must be between 2000 and 2050 inclusive, the rate may not be below 0 (0 is
    ''' accepted), and the percentage must be above 0 and at most 100. MassimaleEnasarco is not
    ''' checked. Non-numeric year text gives Val 0 and fails the year test.
    ''' </summary>
    Private Sub InserisciEnasarco_Click(sender As Object, e As System.EventArgs) Handles InserisciEnasarco.Click
        Dim Comando As New OleDbCommand
        If Val(AnnoEnasarco.Text) < 2000 Or Val(AnnoEnasarco.Text) > 2050 Then
            MsgBox("Anno di riferimento non valido!", MsgBoxStyle.Critical)
            AnnoEnasarco.Focus()
        ElseIf ConvertiInNumero(EnasarcoProposto.Text) < 0 Then
            MsgBox("Enasarco non valido!", MsgBoxStyle.Critical)
            EnasarcoProposto.Focus()
        ElseIf ConvertiInNumero(PercentualeCalcoloEnasarcoProposto.Text) <= 0 Or ConvertiInNumero(PercentualeCalcoloEnasarcoProposto.Text) > 100 Then
            MsgBox("Percentuale non valida!", MsgBoxStyle.Critical)
            PercentualeCalcoloEnasarcoProposto.Focus()
        Else
            ' The year text is converted to Long when passed. An empty IndiceEnasarco gives 0,
            ' which is how a new entry is identified.
            Dim EsistenzaTMP As Boolean = EsistenzaAnnoEnasarco(AnnoEnasarco.Text, Val(IndiceEnasarco.Text))
            If EsistenzaTMP = True Then
                Exit Sub
            End If
            Dim SalvaNuovo As Boolean 'Permette di scrivere la causale corretta nel log
            ' Whether a row with the current Indice exists decides between UPDATE and INSERT. The
            ' Indice is filled only when a grid row is loaded.
            g_Comando = "Select Indice FROM TabellaMassimaliEnasarco where indice = " & Val(IndiceEnasarco.Text) & " "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Dim leggirisultati As OleDbDataReader = Comando.ExecuteReader
            If leggirisultati.HasRows Then
                g_Comando = "UPDATE TabellaMassimaliEnasarco SET "
                g_Comando &= "AnnoEnasarco = " & Val(AnnoEnasarco.Text) & ", "
                ' Str always writes a period as the decimal separator and adds a leading space for
                ' non-negative values, so 22.5 goes into the SQL as " 22.5" whatever the regional
                ' settings are.
                g_Comando &= "EnasarcoProposto = " & Str(ConvertiInNumero(EnasarcoProposto.Text)) & ", "
                g_Comando &= "PercentualeCalcoloEnasarcoProposto = " & Str(ConvertiInNumero(PercentualeCalcoloEnasarcoProposto.Text)) & ", "
                g_Comando &= "MassimaleEnasarco = " & Str(ConvertiInNumero(MassimaleEnasarco.Text)) & " "
                g_Comando &= "WHERE Indice = " & Val(IndiceEnasarco.Text) & " "
                SalvaNuovo = False
            Else
                ' Indice is not supplied in the INSERT column list.
                g_Comando = "INSERT INTO TabellaMassimaliEnasarco (AnnoEnasarco, EnasarcoProposto, PercentualeCalcoloEnasarcoProposto, MassimaleEnasarco)"
                g_Comando &= "VALUES ("
                g_Comando &= "" & Val(AnnoEnasarco.Text) & ", "
                g_Comando &= "" & Str(ConvertiInNumero(EnasarcoProposto.Text)) & ", "
                g_Comando &= "" & Str(ConvertiInNumero(PercentualeCalcoloEnasarcoProposto.Text)) & ", "
                g_Comando &= "" & Str(ConvertiInNumero(MassimaleEnasarco.Text)) & " "
                g_Comando &= ")"
                SalvaNuovo = True
            End If
            ' The reader is closed before the same Comando runs the write below.
            leggirisultati.Close()

            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            'LOG OPERAZIONE
            If g_DisabilitaLogOperazioni = False Then
                ' SalvaNuovo picks the log text, creation or modification, and the text includes
                ' the year as typed.
                If SalvaNuovo = True Then
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione aliquota Enasarco (Anno: " & AnnoEnasarco.Text & ")", False)
                Else
                    ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica aliquota Enasarco (Anno: " & AnnoEnasarco.Text & ")", False)
                End If
            End If

            ' The reload ends with ClearSelection, so no row refills the boxes, and clearing them
            ' afterwards leaves the panel ready for a new entry.
            AggiornaGrigliaEnasarco()
            PulisciCampiEnasarco()

            AnnoEnasarco.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Also called from SelectionChanged. It copies the current row into the boxes and deletes the
    ''' row when the current cell is in the image column. Because of On Error Resume Next, any line
    ''' that fails is skipped.
    ''' </summary>
    Private Sub GrigliaEnasarco_Click(sender As Object, e As System.EventArgs) Handles GrigliaEnasarco.Click
        On Error Resume Next
        ' ColumnCount <= 1 covers the grid while AggiornaGrigliaEnasarco has removed its columns.
        If GrigliaEnasarco.SelectedRows.Count = 0 Or GrigliaEnasarco.ColumnCount <= 1 Then Exit Sub

        'Serve ad uscire se ha cancellato la riga perchè altrimenti riscrive nei campi la riga appena cancellata!
        If NoGrigliaEnasarcoClick = True Then
            GrigliaEnasarco.ClearSelection()
            Exit Sub
        End If

        ' FormattedValue brings Massimale in as text formatted with g_FormatoValuta. The save
        ' converts it back with ConvertiInNumero.
        IndiceEnasarco.Text = GrigliaEnasarco.Rows(GrigliaEnasarco.CurrentRow.Index).Cells(0).FormattedValue
        AnnoEnasarco.Text = GrigliaEnasarco.Rows(GrigliaEnasarco.CurrentRow.Index).Cells(1).FormattedValue
        EnasarcoProposto.Text = GrigliaEnasarco.Rows(GrigliaEnasarco.CurrentRow.Index).Cells(2).FormattedValue
        PercentualeCalcoloEnasarcoProposto.Text = GrigliaEnasarco.Rows(GrigliaEnasarco.CurrentRow.Index).Cells(3).FormattedValue
        MassimaleEnasarco.Text = GrigliaEnasarco.Rows(GrigliaEnasarco.CurrentRow.Index).Cells(4).FormattedValue
        NoGrigliaEnasarcoClick = False

        Dim CurCell As Point = GrigliaEnasarco.CurrentCellAddress

        If CurCell.X = 5 Then
            CancellaEnasarco()
            ' Trace of a delete click: MouseDown clears the flag, the selection change runs this
            ' method, the row is deleted and the flag is set. The Click event that follows then
            ' hits the flag and exits without reloading the deleted row.
            NoGrigliaEnasarcoClick = True
        End If

        On Error GoTo 0
    End Sub

    Private Sub GrigliaEnasarco_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaEnasarco.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaEnasarco_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaEnasarco.CellMouseMove
        ' The hand cursor marks only column 5, the delete icon. CellMouseLeave restores the
        ' default cursor.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaEnasarco_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaEnasarco.KeyPress
        ' Esc (27) clears the input boxes.
        If Asc(e.KeyChar) = 27 Then PulisciCampiEnasarco()
    End Sub

    Private Sub GrigliaEnasarco_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GrigliaEnasarco.KeyDown
        ' Suppressing Enter stops the grid from moving to the next row, which would change the
        ' selection and load that row.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub GrigliaEnasarco_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GrigliaEnasarco.MouseDown
        ' Every new mouse press clears the flag, so the next click is processed normally.
        NoGrigliaEnasarcoClick = False
    End Sub

    Private Sub GrigliaEnasarco_SelectionChanged(sender As Object, e As System.EventArgs) Handles GrigliaEnasarco.SelectionChanged
        ' Any selection change, from keyboard or mouse, loads the row through the click handler.
        ' An empty selection clears the boxes.
        If GrigliaEnasarco.SelectedRows.Count > 0 Then
            GrigliaEnasarco_Click("", AcceptButton)
        Else
            PulisciCampiEnasarco()
        End If
    End Sub

    Private Sub GrigliaEnasarco_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaEnasarco.ColumnHeaderMouseClick
        ' A header click clears the boxes.
        PulisciCampiEnasarco()
    End Sub

    Public Sub CancellaEnasarco()
        Dim Comando As New OleDbCommand
        Dim Comando2 As New OleDbCommand
        Dim Comando3 As New OleDbCommand
        Dim Comando4 As New OleDbCommand
        Dim Comando5 As New OleDbCommand


        ' An Indice of 0 means no row has been loaded, so there is nothing to delete.
        If Val(IndiceEnasarco.Text) = 0 Then
            MsgBox("Attenzione selezionare l'aliquota da cancellare!", MsgBoxStyle.Critical)
        Else

            ' Answering No only clears the boxes, and nothing is deleted.
            If MsgBox("Attenzione cancellare l'aliquota selezionata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then
                PulisciCampiEnasarco()
            Else
                g_Comando = "DELETE from TabellaMassimaliEnasarco where indice = " & Val(IndiceEnasarco.Text)

                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()

                'LOG OPERAZIONE
                If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione aliquota Enasarco (Anno: " & AnnoEnasarco.Text & ")", False)

                AggiornaGrigliaEnasarco()
                PulisciCampiEnasarco()
            End If

        End If

    End Sub


    Private Sub AbilitaGestioneEnasarco_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles AbilitaGestioneEnasarco.MouseUp
        ' MouseUp reacts only to the user. Setting Checked in code raises CheckedChanged but not
        ' MouseUp, so loading settings does not mark the form as changed.
        Modificato = True
    End Sub


    Private Sub LogoStandard_CheckedChanged(sender As Object, e As System.EventArgs) Handles LogoStandard.CheckedChanged
        ' Both logo options call CaricaEsempiFont whenever their checked state changes.
        CaricaEsempiFont()
    End Sub

    Private Sub LogoFull_CheckedChanged(sender As Object, e As System.EventArgs) Handles LogoFull.CheckedChanged
        CaricaEsempiFont()
    End Sub

    Private Sub CancellaImmagineFull_Click(sender As Object, e As System.EventArgs) Handles CancellaImmagineFull.Click
        LogoAziendaFull.Image = Nothing
        ' The path box gets the marker text CancellaImmagine instead of a path, and both display
        ' options are switched off because no image is left.
        PercorsoImmagineFull.Text = "CancellaImmagine"

        VisualizzaLogoInDocumenti.Checked = False
        VisualizzaLogoInStampa.Checked = False


        Modificato = True
    End Sub

    ''' <summary>
    ''' Rejects images wider than 15000 or taller than 3000 pixels, or larger than 5 MB. For
    ''' example, a 6,000,000-byte file gives 6000000 / 1024 / 1024 ≈ 5.72 and is refused.
    ''' </summary>
    Private Sub SelezionaImmagineFull_Click(sender As Object, e As System.EventArgs) Handles SelezionaImmagineFull.Click

        OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Title = "Seleziona immagine per Logo Azienda..."

        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Image.FromFile keeps the file locked until the image is disposed, so it is disposed
            ' on both paths. The picture box then loads the image on its own through
            ' ImageLocation.
            Dim PicTMP As Image = Image.FromFile(OpenFileDialog1.FileName)

            If PicTMP.Width > 15000 Or PicTMP.Height > 3000 Then
                PicTMP.Dispose()
                MsgBox("Risoluzione immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            PicTMP.Dispose()

            Dim DimFile As New IO.FileInfo(OpenFileDialog1.FileName)
            Dim Dimensione As Double = DimFile.Length / 1024 / 1024

            If Dimensione > 5 Then
                MsgBox("File immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            LogoAziendaFull.ImageLocation = OpenFileDialog1.FileName
            PercorsoImmagineFull.Text = OpenFileDialog1.FileName

            LogoFull.Checked = True
            Modificato = True

            ' If neither display option is on, the documents option is turned on so the new logo
            ' is used.
            If VisualizzaLogoInDocumenti.Checked = False And VisualizzaLogoInStampa.Checked = False Then
                VisualizzaLogoInDocumenti.Checked = True
            End If
        End If
    End Sub

    Private Sub LogoFull_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LogoFull.MouseUp
        Modificato = True
    End Sub

    Private Sub LogoStandard_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LogoStandard.MouseUp
        Modificato = True
    End Sub

    Private Sub ClausoleRiparazione_TextChanged(sender As System.Object, e As System.EventArgs) Handles ClausoleRiparazioni.TextChanged
        Modificato = True
    End Sub

    Private Sub ClausoleInterventi_TextChanged(sender As System.Object, e As System.EventArgs) Handles ClausoleInterventi.TextChanged
        Modificato = True
    End Sub

    Private Sub ConfiguraIncaricati_Click(sender As System.Object, e As System.EventArgs) Handles ConfiguraIncaricati.Click
        On Error Resume Next
        ' Disposing the default instance makes the next reference to F_DatiCombo create a fresh
        ' form. Any error from the Dispose call is ignored.
        F_DatiCombo.Dispose()
        On Error GoTo 0
        F_DatiCombo.LabelTitolo.Text = "Incaricati Scheda Assistenza"
        ' g_RiferimentoCombo is set only while the dialog is open and is cleared after ShowDialog
        ' returns.
        g_RiferimentoCombo = "F_SchedaAssistenza_Incaricati"
        AggiornaComboIncaricati = True
        F_DatiCombo.ShowDialog()
        g_RiferimentoCombo = ""
    End Sub
End Class
