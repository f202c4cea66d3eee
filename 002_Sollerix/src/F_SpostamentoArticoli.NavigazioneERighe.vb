' Lets the user step forward and backward through stock-movement documents that share the same
' movement code and year, and builds and fills the grid of movement lines. Both navigation
' handlers work the same way. They first let VerificaModificato deal with pending edits, then test
' the shared connection ConnessioneDB for a neighbouring number, and on a hit put its key in the
' Indice box and call CaricaSpostamentoArticoli. Every SQL text goes through the shared g_Comando,
' and each reader is closed before the next ExecuteReader, so only one reader is open on the
' connection at a time. DimensionaGriglia fixes the seven column positions that
' CaricaRigheSpostamento writes into by index.
Imports System.Data.OleDb

Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    Private Sub Avanti_Click(sender As Object, e As EventArgs) Handles Avanti.Click
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim LettoreTestata As OleDbDataReader
        Dim LettoreDettaglio As OleDbDataReader
        Dim LettoreTestataLimit As OleDbDataReader
        Dim NumeroRighe As Long

        ' Unsaved edits are handled first. If VerificaModificato returns False, the handler leaves
        ' and the current record stays on screen untouched.
        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        ' This is only an existence test for any higher number in the same code and year.
        ' DateValue raises an error if the date box does not hold a readable date.
        g_Comando = " select Indice from TabellaSpostamentoArticoli where numeroSpostamentoArticoli > " & Val(NumeroSpostamentoArticoli.Text) & "  and CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) & " order by numeroSpostamentoArticoli "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        LettoreTestata = Comando.ExecuteReader

        If LettoreTestata.HasRows Then
            LettoreTestata.Close()

            ' The target is always the current number plus one, not the next number that exists.
            ' For example, from number 5 with only 7 and 8 stored, the test above succeeds, the
            ' box becomes 6, and the lookup below finds nothing.
            NumeroSpostamentoArticoli.Text = Val(NumeroSpostamentoArticoli.Text) + 1
            ' NumeroRighe keeps the target number so it can be written back after PulisciCampi has
            ' run.
            NumeroRighe = Val(NumeroSpostamentoArticoli.Text)
            g_Comando = " select Indice from TabellaSpostamentoArticoli where numeroSpostamentoArticoli = " & Val(NumeroSpostamentoArticoli.Text) & "  and CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) & " "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            LettoreTestataLimit = Comando.ExecuteReader

            ' If the number exists, its Indice becomes the key that CaricaSpostamentoArticoli
            ' loads from. In the example with 6 missing, the fields are cleared and the bare
            ' number 6 is shown instead.
            If LettoreTestataLimit.HasRows Then
                LettoreTestataLimit.Read()
                PulisciCampi()
                Indice.Text = LettoreTestataLimit("Indice")
                CaricaSpostamentoArticoli()
            Else
                PulisciCampi()
                NumeroSpostamentoArticoli.Text = NumeroRighe
            End If
            LettoreTestataLimit.Close()

        Else
            LettoreTestata.Close()
            'se è l'ultimo di quell'anno vado al primo dell'anno successivo
            g_Comando = " select Indice from TabellaSpostamentoArticoli where CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) + 1 & " "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader
            If Lettore.HasRows Then
                Lettore.Close()
                ' The same filter is run again, ordered by ascending number, so the first row read
                ' is the lowest-numbered movement of the next year. If the next year holds
                ' nothing, the form stays as it was.
                g_Comando = " select Indice from TabellaSpostamentoArticoli where CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) + 1 & " order by numeroSpostamentoArticoli"
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                LettoreDettaglio = Comando.ExecuteReader
                If LettoreDettaglio.HasRows Then
                    LettoreDettaglio.Read()
                    PulisciCampi()
                    Indice.Text = LettoreDettaglio("Indice")
                    CaricaSpostamentoArticoli()
                End If
                LettoreDettaglio.Close()
            Else
                Lettore.Close()
            End If
        End If
        ' The flag is cleared on every path, including when no other record was found.
        Modificato = False
    End Sub

    Private Sub Indietro_Click(sender As Object, e As EventArgs) Handles Indietro.Click
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim LettoreTestata As OleDbDataReader
        Dim LettoreDettaglio As OleDbDataReader
        Dim LettoreTestataLimit As OleDbDataReader
        Dim NumeroRighe As Long

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        ' This mirrors Avanti_Click, testing for any lower number in the same code and year.
        g_Comando = " select Indice from TabellaSpostamentoArticoli where numeroSpostamentoArticoli < " & Val(NumeroSpostamentoArticoli.Text) & "  and CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) & " order by numeroSpostamentoArticoli "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        LettoreTestata = Comando.ExecuteReader

        If LettoreTestata.HasRows Then
            LettoreTestata.Close()

            ' The target is the current number minus one. A missing number in between leaves
            ' cleared fields showing that number, just as in the forward case.
            NumeroSpostamentoArticoli.Text = Val(NumeroSpostamentoArticoli.Text) - 1
            NumeroRighe = Val(NumeroSpostamentoArticoli.Text)
            g_Comando = " select Indice from TabellaSpostamentoArticoli where numeroSpostamentoArticoli = " & Val(NumeroSpostamentoArticoli.Text) & "  and CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) & " "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            LettoreTestataLimit = Comando.ExecuteReader

            If LettoreTestataLimit.HasRows Then
                LettoreTestataLimit.Read()
                PulisciCampi()
                Indice.Text = LettoreTestataLimit("Indice")
                CaricaSpostamentoArticoli()
            Else
                PulisciCampi()
                NumeroSpostamentoArticoli.Text = NumeroRighe
            End If
            LettoreTestataLimit.Close()

        Else
            LettoreTestata.Close()
            'se è il primo di quell'anno vado all'ultimo dell'anno precedente
            g_Comando = " select Indice from TabellaSpostamentoArticoli where CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) - 1 & " "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Lettore = Comando.ExecuteReader
            If Lettore.HasRows Then
                Lettore.Close()
                ' Descending order makes the first row read the highest-numbered movement of the
                ' previous year.
                g_Comando = " select Indice from TabellaSpostamentoArticoli where CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) - 1 & " order by numeroSpostamentoArticoli desc"
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                LettoreDettaglio = Comando.ExecuteReader
                If LettoreDettaglio.HasRows Then
                    LettoreDettaglio.Read()
                    PulisciCampi()
                    Indice.Text = LettoreDettaglio("Indice")
                    CaricaSpostamentoArticoli()
                End If
                LettoreDettaglio.Close()
            Else
                Lettore.Close()
            End If
        End If
        ' The modified flag is reset here regardless of whether the displayed record changed.
        Modificato = False
    End Sub

    Public Sub DimensionaGriglia()

        ' The grid is hidden and unbound while it is rebuilt. Reducing it to one row before
        ' dropping all columns clears out any previous layout.
        GrigliaSpostamento.Visible = False
        GrigliaSpostamento.DataSource = Nothing
        GrigliaSpostamento.RowCount = 1
        GrigliaSpostamento.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaSpostamento.ColumnCount = 0
        GrigliaSpostamento.Refresh()

        Dim ColCodice As New DataGridViewTextBoxColumn
        ColCodice.HeaderText = "Codice"
        ColCodice.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColCodice.Width = 130

        Dim ColDescrizione As New DataGridViewTextBoxColumn
        ColDescrizione.HeaderText = "Descrizione"
        ColDescrizione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColDescrizione.Width = 300
        ColDescrizione.ReadOnly = True
        ColDescrizione.DefaultCellStyle.BackColor = Color.WhiteSmoke
        ColDescrizione.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Dim ColUM As New DataGridViewTextBoxColumn
        ColUM.HeaderText = "UM"
        ColUM.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ColUM.Width = 40
        ColUM.ReadOnly = True
        ColUM.DefaultCellStyle.BackColor = Color.WhiteSmoke

        Dim ColQta As New DataGridViewTextBoxColumn
        ColQta.HeaderText = "Q.tà"
        ColQta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColQta.Width = 80

        ' Both warehouse combo columns list every filled entry of VMagazzini from 1 to 99 as "code
        ' - description". CaricaRigheSpostamento writes cells 4 and 5 in that same format, so a
        ' loaded value matches one of these items.
        Dim ColMagPartenza As New DataGridViewComboBoxColumn
        With ColMagPartenza
            .DataPropertyName = "Magazzino"
            .HeaderText = "Partenza"
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat

            ' Slots whose code is empty are skipped, so a gap in VMagazzini adds no blank item.
            For c As Integer = 1 To 99
                If VMagazzini(c, 1) <> "" Then
                    .Items.Add(VMagazzini(c, 1) & " - " & VMagazzini(c, 2))
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With
        ColMagPartenza.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColMagPartenza.Width = 170

        Dim ColMagArrivo As New DataGridViewComboBoxColumn
        With ColMagArrivo
            .DataPropertyName = "Magazzino"
            .HeaderText = "Arrivo"
            .DropDownWidth = 160
            .MaxDropDownItems = 3
            .FlatStyle = FlatStyle.Flat

            For c As Integer = 1 To 99
                If VMagazzini(c, 1) <> "" Then
                    .Items.Add(VMagazzini(c, 1) & " - " & VMagazzini(c, 2))
                End If
            Next
            .ReadOnly = False
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With
        ColMagArrivo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        ColMagArrivo.Width = 170

        ' Column 6 carries the image taken from PulsantePerImmagine and has no header or name.
        Dim ColElimina As New DataGridViewImageColumn
        ColElimina.Image = PulsantePerImmagine.Image
        ColElimina.DataPropertyName = ""
        ColElimina.HeaderText = ""
        ColElimina.Name = ""
        ColElimina.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColElimina.Width = 25

        ' The insertion order fixes the indices 0 to 6 that the loading code uses for code,
        ' description, unit, quantity, departure, arrival and image.
        GrigliaSpostamento.Columns.Insert(0, ColCodice)
        GrigliaSpostamento.Columns.Insert(1, ColDescrizione)
        GrigliaSpostamento.Columns.Insert(2, ColUM)
        GrigliaSpostamento.Columns.Insert(3, ColQta)
        GrigliaSpostamento.Columns.Insert(4, ColMagPartenza)
        GrigliaSpostamento.Columns.Insert(5, ColMagArrivo)
        GrigliaSpostamento.Columns.Insert(6, ColElimina)

        ' Sorting and resizing are switched off on all seven columns, so rows keep the order in
        ' which they were loaded and the widths stay as set.
        For x As Integer = 0 To 6
            GrigliaSpostamento.Columns(x).SortMode = DataGridViewColumnSortMode.NotSortable
            GrigliaSpostamento.Columns(x).Resizable = DataGridViewTriState.False
        Next

        'x servirà per reinserire le immagini !!!
        On Error Resume Next
        ' The image is placed in the last remaining row. The error trap lets the grid still become
        ' visible if this assignment fails.
        GrigliaSpostamento.Rows.Item(GrigliaSpostamento.RowCount - 1).Cells(6).Value = PulsantePerImmagine.Image
        On Error GoTo 0
        GrigliaSpostamento.Visible = True
        GrigliaSpostamento.ClearSelection()

    End Sub

    Public Sub CaricaRigheSpostamento()
        Dim Comando As New OleDbCommand
        Dim Testo As String
        ' Setting the row count to 1 drops the rows of the previously shown movement before the
        ' new ones are added.
        GrigliaSpostamento.RowCount = 1
        ' This flag is raised for the whole load and lowered at the end, so code that reads it can
        ' tell rows being filled by the program from rows typed by the user.
        NonFareControlloEsistenzaArticoloRipetuto = True

        ' The lines are matched on the header key held in the Indice box, and the order by indice
        ' keeps them in stored order. Val turns an empty box into 0.
        Testo = "Select * FROM TabellaRigheSpostamentoArticoli where IndiceSpostamentoArticoli = " & Val(Indice.Text) & " order by indice "
        Comando.CommandText = Testo
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader
        Dim X As Integer = 0
        If Lettore.HasRows Then
            Do While Lettore.Read()
                ' X counts from 0 alongside each Rows.Add, so the stored lines fill the grid's
                ' first rows in sequence.
                GrigliaSpostamento.Rows.Add()

                GrigliaSpostamento.Rows(X).Cells(0).Value = Lettore("Codice")
                GrigliaSpostamento.Rows(X).Cells(1).Value = Lettore("Descrizione")
                GrigliaSpostamento.Rows(X).Cells(2).Value = Lettore("UM")
                ' A quantity is shown with g_DecimaliQta decimals. A null quantity, or one that
                ' formats back to zero, is shown blank. For example, 0 formats to zero, CDbl reads
                ' it back as 0, and the cell is emptied, while 2.5 with two decimals is shown as
                ' 2.50 in the current number format.
                If IsDBNull(Lettore("Qta")) = False Then
                    GrigliaSpostamento.Rows(X).Cells(3).Value = FormatNumber(Lettore("Qta"), g_DecimaliQta)
                    If CDbl(GrigliaSpostamento.Rows(X).Cells(3).Value) = 0 Then GrigliaSpostamento.Rows(X).Cells(3).Value = ""
                Else
                    GrigliaSpostamento.Rows(X).Cells(3).Value = ""
                End If

                ' Each warehouse cell joins the stored code with the description from
                ' TrovaDescrizioneCodiceMagazzino, matching the combo items built in
                ' DimensionaGriglia.
                GrigliaSpostamento.Rows(X).Cells(4).Value = Lettore("CodiceMagazzinoPartenza") & " - " & TrovaDescrizioneCodiceMagazzino(Lettore("CodiceMagazzinoPartenza"))
                GrigliaSpostamento.Rows(X).Cells(5).Value = Lettore("CodiceMagazzinoArrivo") & " - " & TrovaDescrizioneCodiceMagazzino(Lettore("CodiceMagazzinoArrivo"))
                X = X + 1
            Loop

        End If
        Lettore.Close()
        ' Totals are recalculated only after every row is in the grid, and before the
        ' duplicate-article flag is lowered.
        CalcolaTotali()
        GrigliaSpostamento.ClearSelection()
        NonFareControlloEsistenzaArticoloRipetuto = False
    End Sub

End Class
