' Maintains two lists attached to the article shown on the form: extra barcodes and FatturaPA
' code/value pairs, each kept in its own table and tied to the article by its Indice. Each save
' handler follows the same path: it validates the edit boxes, then looks up the row whose Indice
' is in a hidden index box. If that row exists it asks for confirmation and runs an UPDATE;
' otherwise it runs an INSERT. It then logs the change unless logging is disabled, rebuilds the
' grid and clears the edit fields. Clicking or selecting a FatturaPA grid row copies it back into
' the edit fields, and the image column at position 4 deletes that row. NoAggiornaActivate is held
' True while each write handler runs and is reset on each early exit and at the end.
Imports System.Data.OleDb
Imports system.math
Imports Sollerix.FunzioniGenerali
Imports Sollerix.DichiarazioniGenerali
Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: the barcode is not empty, it is not a duplicate
    ''' (EsistenzaCodiceABarre), and it does not clash with another article's code. The write
    ''' happens only after all three pass. When the hidden index box is empty, Val returns 0, so the
    ''' update-or-insert lookup searches for Indice 0.
    ''' </summary>
    Private Sub InserisciCodiceABarre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciCodiceABarre.Click
        Dim Comando As New OleDbCommand
        Dim AggiungiCodiceABarre As Boolean
        NoAggiornaActivate = True
        If CodiceABarre.Text = "" Then
            MsgBox("Attenzione il codice a barre deve essere valorizzato!", MsgBoxStyle.Critical)
            CodiceABarre.Focus()
            NoAggiornaActivate = False
            Exit Sub
        End If
        ' EsistenzaCodiceABarre shows its own message and clears the fields, so this caller only
        ' has to reset the flag and leave.
        If EsistenzaCodiceABarre(Val(Indice.Text), Val(IndiceCodiceABarre.Text), Trim(CodiceABarre.Text)) Then
            NoAggiornaActivate = False
            Exit Sub
        End If

        ' Refuses a barcode that equals some article's Codice, unless it is this article's own
        ' code. Example: article "A100" may take barcode "A100", but barcode "B200" is refused
        ' when an article coded "B200" exists. Both sides are trimmed before comparing.
        If EsistenzaCodice(Trim(CodiceABarre.Text), "Articolo") And Trim(Codice.Text) <> Trim(CodiceABarre.Text) Then
            MsgBox("Attenzione, esiste un articolo con questo codice, impossibile inserire!", MsgBoxStyle.Critical)
            NoAggiornaActivate = False
            Exit Sub
        End If
        g_Comando = "Select Indice FROM TabellaCodiciABarre" _
        & " where indice = " & Val(IndiceCodiceABarre.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim rs2 As OleDbDataReader = Comando.ExecuteReader
        ' A matching row means the hidden index points to an existing barcode, so this is an edit.
        ' The reader is closed on both branches before the same connection runs the write.
        If rs2.HasRows = True Then
            If MsgBox("Attenzione modificare il codice a barre selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                PulisciCampiCodiciABarre()
                rs2.Close()
                NoAggiornaActivate = False
                Exit Sub
            End If
            g_Comando = "UPDATE TabellaCodiciABarre" _
            & " SET "
            g_Comando = g_Comando & "IndiceArticoloAssociatoOK = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "CodiceArticoloAssociato = '" & ConvertiInStringa(Codice.Text) & "', "
            g_Comando = g_Comando & "CodiceABarre = '" & ConvertiInStringa(Trim(CodiceABarre.Text)) & "', "
            ' GetHashCode on the CheckState enum yields its underlying value: Unchecked 0, Checked
            ' 1, Indeterminate 2. That number is what gets stored in Attivo.
            g_Comando = g_Comando & "Attivo = " & Attivo.CheckState.GetHashCode & " "
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceCodiceABarre.Text) & " "
            AggiungiCodiceABarre = False
        Else
            g_Comando = "INSERT INTO TabellaCodiciABarre (IndiceArticoloAssociatoOK, CodiceArticoloAssociato, CodiceABarre, Attivo)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Codice.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Trim(CodiceABarre.Text)) & "',"
            g_Comando = g_Comando & "" & Attivo.CheckState.GetHashCode & ""
            g_Comando = g_Comando & ")"
            AggiungiCodiceABarre = True
        End If
        rs2.Close()
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione/Modifica codice aggiuntivo (Articolo: " & Codice.Text & " - " & Descrizione.Text & ")", False)
        End If
        ' The grid is rebuilt before the fields are cleared, so the new or changed row shows up
        ' with nothing loaded for editing.
        AggiornaGrigliaCodiciABarre()
        PulisciCampiCodiciABarre()
        NoAggiornaActivate = False
        CodiceABarre.Focus()
    End Sub
#Region "Griglia codici fatture PA"
    ''' <summary>
    ''' Returns True when the barcode is already in use, after showing a message and clearing the
    ''' fields. The first query looks for the same code on the same article, leaving out the row
    ''' being edited. The second runs only if the first found nothing and looks for the code on any
    ''' other article. Example: while editing row 7 of article 12 with code X, row 7 itself is
    ''' ignored, row 9 of article 12 with X counts, and a row of article 15 with X counts.
    ''' </summary>
    Public Function EsistenzaCodiceABarre(ByVal IndiceArticoloTMP As Long, ByVal IndiceCodiceABarreTMP As Integer, ByVal CodiceABarreTMP As String) As Boolean
        Dim Comando As New OleDbCommand
        Dim rs2 As OleDbDataReader
        EsistenzaCodiceABarre = False
        g_Comando = "Select Indice from TabellaCodiciABarre where CodiceABarre = '" & ConvertiInStringa(CodiceABarreTMP) & "' and IndiceArticoloAssociatoOK = " & IndiceArticoloTMP & " and indice <> " & IndiceCodiceABarreTMP & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        rs2 = Comando.ExecuteReader
        If rs2.HasRows = True Then
            rs2.Read()
            EsistenzaCodiceABarre = True
            MsgBox("Attenzione il codice: " & CodiceABarre.Text & " esiste già per l'articolo." & vbLf & vbCr & "Impossibile memorizzare!", MsgBoxStyle.Critical)
            PulisciCampiCodiciABarre()
        End If
        rs2.Close()
        If EsistenzaCodiceABarre = False Then
            g_Comando = "Select Indice, IndiceArticoloAssociatoOK from TabellaCodiciABarre where CodiceABarre = '" & ConvertiInStringa(CodiceABarreTMP) & "' and IndiceArticoloAssociatoOK <> " & IndiceArticoloTMP & " "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            rs2 = Comando.ExecuteReader
            If rs2.HasRows = True Then
                rs2.Read()
                EsistenzaCodiceABarre = True

                ' The other article's code and description come from two separate lookups, both
                ' keyed by IndiceArticoloAssociatoOK of the row just read.
                MsgBox("Attenzione il codice: " & CodiceABarre.Text & " è già stato associato all'articolo: " & vbLf & vbCr & TrovaCodiceArticoloDaIndice(rs2("IndiceArticoloAssociatoOK")) & " - " & TrovaDescrizioneArticoloDaIndice(rs2("IndiceArticoloAssociatoOK")) & "." & vbLf & vbCr & "Impossibile memorizzare!", MsgBoxStyle.Critical)
                PulisciCampiCodiciABarre()
            End If
            rs2.Close()
        End If
    End Function

    ''' <summary>
    ''' Returns the Descrizione of the article with the given Indice, or "" when no row matches.
    ''' Only the first row read is used.
    ''' </summary>
    Public Function TrovaDescrizioneArticoloDaIndice(ByVal IndiceArticoloTMP As Long) As String
        Dim Comando As New OleDbCommand
        Dim rs2 As OleDbDataReader
        TrovaDescrizioneArticoloDaIndice = ""
        Comando = New OleDbCommand()
        g_Comando = "Select Descrizione from TabellaArticoli where indice =  " & IndiceArticoloTMP & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        rs2 = Comando.ExecuteReader
        If rs2.HasRows = True Then
            rs2.Read()
            TrovaDescrizioneArticoloDaIndice = rs2("Descrizione")
        End If
        rs2.Close()
    End Function

    ''' <summary>
    ''' Returns the Codice of the article with the given Indice, or "" when no row matches.
    ''' </summary>
    Public Function TrovaCodiceArticoloDaIndice(ByVal IndiceArticoloTMP As Long) As String
        Dim Comando As New OleDbCommand
        Dim rs2 As OleDbDataReader
        TrovaCodiceArticoloDaIndice = ""
        Comando = New OleDbCommand()
        g_Comando = "Select Codice from TabellaArticoli where indice =  " & IndiceArticoloTMP & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        rs2 = Comando.ExecuteReader
        If rs2.HasRows = True Then
            rs2.Read()
            TrovaCodiceArticoloDaIndice = rs2("Codice")
        End If
        rs2.Close()
    End Function

    ''' <summary>
    ''' Rebuilds the FatturaPA grid from scratch. It hides and unbinds the grid, drops its columns,
    ''' adds five hand-built columns with AutoGenerateColumns off, then binds the DataSet. The
    ''' column order is a contract: 0 Indice, 1 article index, 2 code, 3 value, 4 delete image.
    ''' Click and CellMouseMove read cells by these positions. If the query fails, the error is
    ''' shown and the grid is left visible with no columns.
    ''' </summary>
    Sub AggiornaGrigliaCodiciFatturaPA()
        Dim Tabella As New DataSet
        Dim Adattatore As OleDbDataAdapter
        Dim strSQL As String
        Dim colonnaNumerica As DataGridViewTextBoxColumn
        Dim colonnaTesto As DataGridViewTextBoxColumn
        Dim colonnaCancellazione As DataGridViewImageColumn
        Dim colonnaTesto1 As DataGridViewTextBoxColumn
        Dim colonnaTesto2 As DataGridViewTextBoxColumn
        'Azzera apparenza della griglia
        GrigliaCodiciFatturaPA.Visible = False
        GrigliaCodiciFatturaPA.DataSource = Nothing
        GrigliaCodiciFatturaPA.RowCount = 1
        GrigliaCodiciFatturaPA.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaCodiciFatturaPA.ColumnCount = 0
        GrigliaCodiciFatturaPA.Refresh()
        GrigliaCodiciFatturaPA.AutoGenerateColumns = False
        Dim Numerocol As Integer
        ' Only rows of the current article are loaded. An empty Indice box gives Val 0.
        strSQL = "Select * From TabellaCodiciFatturaPA WHERE IndiceArticoloAssociatoOK = " & Val(Indice.Text) & ""
        Try
            Adattatore = New OleDbDataAdapter(strSQL, ConnessioneDB)
            Adattatore.Fill(Tabella, "TabellaCodiciFatturaPA")

            colonnaNumerica = New DataGridViewTextBoxColumn()
            colonnaNumerica.DataPropertyName = "Indice"
            colonnaNumerica.HeaderText = "Indice"
            colonnaNumerica.Name = "Indice"

            Numerocol = 1
            colonnaTesto1 = New DataGridViewTextBoxColumn()
            colonnaTesto1.DataPropertyName = "IndiceArticoloAssociatoOK"
            colonnaTesto1.HeaderText = "IndiceArticoloAssociatoOK"
            colonnaTesto1.Name = "IndiceArticoloAssociatoOK"

            colonnaTesto = New DataGridViewTextBoxColumn()
            colonnaTesto.DataPropertyName = "CodiceFatturaPA"
            colonnaTesto.HeaderText = "Codice"
            colonnaTesto.Name = "CodiceFatturaPA"
            ' The code and value columns take the widths of their edit boxes, and the delete
            ' column takes the width of the delete-all button.
            colonnaTesto.Width = CodiceFatturaPA.Width

            colonnaTesto2 = New DataGridViewTextBoxColumn()
            colonnaTesto2.DataPropertyName = "ValoreCodiceFatturaPA"
            colonnaTesto2.HeaderText = "Valore"
            colonnaTesto2.Name = "ValoreCodiceFatturaPA"
            colonnaTesto2.Width = ValoreCodiceFatturaPA.Width

            colonnaCancellazione = New DataGridViewImageColumn()
            ' The image column has no data property, so each row shows the same picture taken from
            ' PulsantePerImmagine.
            colonnaCancellazione.Image = PulsantePerImmagine.Image
            colonnaCancellazione.DataPropertyName = ""
            colonnaCancellazione.HeaderText = ""
            colonnaCancellazione.Name = ""
            colonnaCancellazione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            colonnaCancellazione.Width = CancellaTuttiCodiciFatturaPA.Width

            GrigliaCodiciFatturaPA.Columns.Insert(0, colonnaNumerica)
            GrigliaCodiciFatturaPA.Columns.Insert(1, colonnaTesto1)
            GrigliaCodiciFatturaPA.Columns.Insert(2, colonnaTesto)
            GrigliaCodiciFatturaPA.Columns.Insert(3, colonnaTesto2)
            GrigliaCodiciFatturaPA.Columns.Insert(4, colonnaCancellazione)

            GrigliaCodiciFatturaPA.DataSource = Tabella
            GrigliaCodiciFatturaPA.DataMember = "TabellaCodiciFatturaPA"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            GrigliaCodiciFatturaPA.Visible = True
            Exit Sub
        Finally
        End Try

        ' Con questi comandi faremo sparire dalla griglia le colonne non richieste
        GrigliaCodiciFatturaPA.Columns(0).Visible = False
        ' The two index columns are hidden but keep their values, which Click reads from Cells(0)
        ' into the hidden index box.
        GrigliaCodiciFatturaPA.Columns(1).Visible = False
        ' Column 2 stays sortable. Clicking any header clears the edit fields through
        ' ColumnHeaderMouseClick.
        GrigliaCodiciFatturaPA.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaCodiciFatturaPA.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaCodiciFatturaPA.Visible = True
        GrigliaCodiciFatturaPA.ClearSelection()
    End Sub

    ''' <summary>
    ''' Loads the current row into the edit fields, so a later save becomes an UPDATE of that row.
    ''' Selections in the other grids are cleared first. When NoGrigliaClick is True, the click only
    ''' clears this grid's selection. On Error Resume Next skips a failing assignment, for example
    ''' when CurrentRow is Nothing, and the handler carries on.
    ''' </summary>
    Private Sub GrigliaCodiciFatturaPA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaCodiciFatturaPA.Click
        On Error Resume Next
        GrigliaFornitori.ClearSelection()
        GrigliaCodiciABarre.ClearSelection()
        GrigliaMagazzini.ClearSelection()

        If NoGrigliaClick = True Then
            GrigliaCodiciFatturaPA.ClearSelection()
            Exit Sub
        End If
        IndiceCodiceFatturaPA.Text = GrigliaCodiciFatturaPA.Rows(GrigliaCodiciFatturaPA.CurrentRow.Index).Cells(0).FormattedValue
        CodiceFatturaPA.Text = GrigliaCodiciFatturaPA.Rows(GrigliaCodiciFatturaPA.CurrentRow.Index).Cells(2).FormattedValue
        ValoreCodiceFatturaPA.Text = GrigliaCodiciFatturaPA.Rows(GrigliaCodiciFatturaPA.CurrentRow.Index).Cells(3).FormattedValue

        NoGrigliaClick = False
        ' A click in the image column deletes the row just loaded into the fields.
        If GrigliaCodiciFatturaPA.CurrentCellAddress.X = 4 Then
            CancellaCodiceFatturaPA()
            CodiceFatturaPA.Focus()
            ' After a delete the grid is rebuilt, and calls that arrive before the next MouseDown
            ' only clear the selection.
            NoGrigliaClick = True
            Exit Sub
        End If
        On Error GoTo 0
    End Sub
    Private Sub GrigliaCodiciFatturaPA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaCodiciFatturaPA.MouseDown
        ' Each real mouse press re-enables click handling after a delete has blocked it.
        NoGrigliaClick = False
    End Sub
    Private Sub GrigliaCodiciFatturaPA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaCodiciFatturaPA.KeyPress
        Dim ValoreTastoPremuto As Int16
        ValoreTastoPremuto = Asc(e.KeyChar)
        ' Esc, character code 27, clears the edit fields and sends focus back to the code box.
        If ValoreTastoPremuto = 27 Then     'ESC
            PulisciCampiCodiciFatturaPA()
            CodiceFatturaPA.Focus()
        End If
    End Sub
    Private Sub GrigliaCodiciFatturaPA_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaCodiciFatturaPA.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        ' With no button held, a non-empty selection is handled like a click, for example when
        ' moving with the arrow keys. An empty selection clears the fields. Click does not use the
        ' arguments passed to it.
        If GrigliaCodiciFatturaPA.SelectedRows.Count > 0 Then
            GrigliaCodiciFatturaPA_Click("", AcceptButton)
        Else
            PulisciCampiCodiciFatturaPA()
        End If
    End Sub
    Private Sub GrigliaCodiciFatturaPA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaCodiciFatturaPA.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press keeps Enter from being handled further by the grid.
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Delete Then
            ' Delete removes the row whose index is currently in the hidden box, which is the row
            ' last loaded by Click.
            CancellaCodiceFatturaPA()
        End If
    End Sub
    Private Sub GrigliaCodiciFatturaPA_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaCodiciFatturaPA.ColumnHeaderMouseClick
        PulisciCampiCodiciFatturaPA()
    End Sub
    ''' <summary>
    ''' Deletes the FatturaPA row named by the hidden index box. An empty or zero index means
    ''' nothing is loaded, so the user is told to select a row. After confirmation it deletes by
    ''' Indice, rebuilds the grid and clears the fields.
    ''' </summary>
    Sub CancellaCodiceFatturaPA()
        Dim Comando As New OleDbCommand
        NoAggiornaActivate = True
        If Val(IndiceCodiceFatturaPA.Text) = 0 Then
            MsgBox("Attenzione selezionare il codice da cancellare!", MsgBoxStyle.Critical)
            NoAggiornaActivate = False
            Exit Sub
        End If
        If MsgBox("Attenzione cancellare il codice selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            GrigliaCodiciFatturaPA.ClearSelection()
            NoAggiornaActivate = False
            Exit Sub
        End If

        g_Comando = "DELETE from TabellaCodiciFatturaPA where indice = " & Val(IndiceCodiceFatturaPA.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        AggiornaGrigliaCodiciFatturaPA()
        PulisciCampiCodiciFatturaPA()
        NoAggiornaActivate = False
    End Sub
    Private Sub CancellaTuttiCodiciFatturaPA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaTuttiCodiciFatturaPA.Click
        NoAggiornaActivate = True
        ' An empty grid means there is nothing to delete, so the user is told and the fields are
        ' cleared.
        If GrigliaCodiciFatturaPA.RowCount = 0 Then
            MsgBox("Nessun codice da cancellare!", MsgBoxStyle.Critical)
            PulisciCampiCodiciFatturaPA()
            NoAggiornaActivate = False
            Exit Sub
        End If
        If MsgBox("Attenzione, cancellare tutti i codici per la FatturaPA associati all'articolo " & Descrizione.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            PulisciCampiCodiciFatturaPA()
            NoAggiornaActivate = False
            Exit Sub
        End If
        ' The bulk delete and the log entry run only after the user confirms.
        CancellaCodiciFatturaPAAssociatiArticolo()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione multipla codici per FatturaPA (Articolo: " & Codice.Text & " - " & Descrizione.Text & ")", False)
        End If
        NoAggiornaActivate = False
    End Sub
    Sub CancellaCodiciFatturaPAAssociatiArticolo()
        Dim Comando As New OleDbCommand
        ' Rows are matched by the trimmed article code stored in CodiceArticoloAssociato, while
        ' the grid lists rows by IndiceArticoloAssociatoOK.
        g_Comando = "DELETE from TabellaCodiciFatturaPA WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Trim(Codice.Text)) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        AggiornaGrigliaCodiciFatturaPA()
        PulisciCampiCodiciFatturaPA()
    End Sub
    Private Sub GrigliaCodiciFatturaPA_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaCodiciFatturaPA.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub GrigliaCodiciFatturaPA_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaCodiciFatturaPA.CellMouseMove
        ' The hand cursor marks the delete column, index 4, as clickable.
        If e.ColumnIndex = 4 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region
    Private Sub CodiceFatturaPA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFatturaPA.KeyPress
        Dim ValoreTastoPremuto As Int16
        ValoreTastoPremuto = Asc(e.KeyChar)
        If ValoreTastoPremuto = 13 Then     'Invio
            ValoreCodiceFatturaPA.Focus()
        End If
        ' Enter, code 13, is the same number as Keys.Enter, so it is marked handled after moving
        ' focus to the value box.
        e.Handled = (Convert.ToInt32(e.KeyChar) = Keys.Enter)
    End Sub
    Private Sub ValoreCodiceFatturaPA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ValoreCodiceFatturaPA.KeyPress
        Dim ValoreTastoPremuto As Int16
        ValoreTastoPremuto = Asc(e.KeyChar)
        If ValoreTastoPremuto = 13 Then     'Invio
            ' Enter in the value box saves the pair as if the insert button were pressed.
            InserisciCodiceFatturaPA_Click("", AcceptButton)
        End If
    End Sub
    ''' <summary>
    ''' Saves a FatturaPA code/value pair for the current article. Both boxes must be non-empty, and
    ''' their text is stored without trimming. There is no duplicate check, so the same code can be
    ''' added more than once.
    ''' </summary>
    Private Sub InserisciCodiceFatturaPA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InserisciCodiceFatturaPA.Click
        Dim Comando As New OleDbCommand
        NoAggiornaActivate = True
        If CodiceFatturaPA.Text = "" Then
            MsgBox("Attenzione il codice deve essere valorizzato!", MsgBoxStyle.Critical)
            CodiceFatturaPA.Focus()
            NoAggiornaActivate = False
            Exit Sub
        End If
        If ValoreCodiceFatturaPA.Text = "" Then
            MsgBox("Attenzione il valore del codice deve essere valorizzato!", MsgBoxStyle.Critical)
            ValoreCodiceFatturaPA.Focus()
            NoAggiornaActivate = False
            Exit Sub
        End If
        g_Comando = "Select Indice FROM TabellaCodiciFatturaPA" _
        & " where indice = " & Val(IndiceCodiceFatturaPA.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim rs1 As OleDbDataReader = Comando.ExecuteReader
        ' A found row means the fields hold a row loaded from the grid. Answering No clears the
        ' fields, so the next save will not target that row.
        If rs1.HasRows = True Then
            If MsgBox("Attenzione modificare il codice selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                PulisciCampiCodiciFatturaPA()
                rs1.Close()
                NoAggiornaActivate = False
                Exit Sub
            End If
            g_Comando = "UPDATE TabellaCodiciFatturaPA" _
            & " SET "
            g_Comando = g_Comando & "IndiceArticoloAssociatoOK = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "CodiceArticoloAssociato = '" & ConvertiInStringa(Codice.Text) & "', "
            g_Comando = g_Comando & "CodiceFatturaPA = '" & ConvertiInStringa(CodiceFatturaPA.Text) & "', "
            g_Comando = g_Comando & "ValoreCodiceFatturaPA = '" & ConvertiInStringa(ValoreCodiceFatturaPA.Text) & "' "
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceCodiceFatturaPA.Text) & " "
        Else
            g_Comando = "INSERT INTO TabellaCodiciFatturaPA (IndiceArticoloAssociatoOK, CodiceArticoloAssociato, CodiceFatturaPA, ValoreCodiceFatturaPA)"
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Codice.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceFatturaPA.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(ValoreCodiceFatturaPA.Text) & "' "
            g_Comando = g_Comando & ")"
        End If
        rs1.Close()
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione/Modifica codice per FatturaPA (Articolo: " & Codice.Text & " - " & Descrizione.Text & ")", False)
        End If
        ' Rebuilding then clearing leaves the grid current and the form ready for a new pair, with
        ' focus back on the code box.
        AggiornaGrigliaCodiciFatturaPA()
        PulisciCampiCodiciFatturaPA()
        NoAggiornaActivate = False
        CodiceFatturaPA.Focus()
    End Sub
End Class
