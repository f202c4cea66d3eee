' Shows an item's last purchase and sale prices and manages the grid of barcodes linked to that
' item. It loads the grid, copies the selected row into edit fields, deletes one barcode or all of
' them, and saves the grid's sort order. Click, selection-change and key handlers fill
' IndiceCodiceABarre, CodiceABarre and Attivo from the current row, and CancellaCodiceABarre reads
' those fields. Every delete rebuilds the grid through AggiornaGrigliaCodiciABarre and then
' empties the fields. The NoGrigliaClick flag stops the click handler from running again, and each
' mouse press resets it. Deletes keep NoAggiornaActivate True while they work.
Imports System.Data.OleDb

Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, a click or selection change only clears the selection. It is set while a row is
    ''' copied into the fields and after a delete from column 4, and each MouseDown resets it to
    ''' False so a real press is always processed.
    ''' </summary>
    Private NoGrigliaClick As Boolean

    '''<summary>
    ''' Aggiorno il prezzo dell'ultimo acquisto/vendita aggiornando il campo Text
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CaricaUltimoPrezzo()
        Dim ComandoPrezzi As New OleDbCommand
        Dim TabellaPrezzi As OleDbDataReader
        Dim TabellaVendite As OleDbDataReader

        ' Both labels start at a formatted zero, so they still show zero if the method leaves
        ' early or finds no usable price.
        UltimoPrezzoAcquisto.Text = FormatNumber(0, g_DecimaliPrezzo) & " €"
        UltimoPrezzoVendita.Text = FormatNumber(0, g_DecimaliPrezzo) & " €"

        ' With no warehouse in use the method stops here, and both labels stay at zero.
        If TextBoxMagazzinoInUso.Text = "" Then Exit Sub

        Dim UltimoPrezzoRiga As Double = 0
        Dim UltimoSconto1 As Double = 0
        Dim UltimoSconto2 As Double = 0

        ' Purchase lookup: item rows (Articolo = 1) with a non-negative price, from document types
        ' marked DocumentoDaTerzi = 1 and CreaDebito = 1. It matches the code in Codice and the
        ' global warehouse code, newest DataDocumento first, and only the first row is read.
        g_Comando = "Select PrezzoUnitario, Sconto1, Sconto2 From TabellaRighe " &
           "INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaRighe.CodiceDocumento " &
           " WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 1 and TabellaRighe.Articolo = 1 and TabellaRighe.PrezzoUnitario >= 0 " &
           " and TabellaParametriDocumenti.CreaDebito = 1 and TabellaRighe.Codice = '" & ConvertiInStringa(Codice.Text) & "' " &
           " and TabellaRighe.CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "'" &
           " and TabellaRighe.Codice <> ''" &
           " ORDER BY TabellaRighe.DataDocumento DESC"

        ' For the cloud archive the Access-style text is passed through TraduciQueryPerSQL before
        ' it runs.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        ComandoPrezzi.CommandText = g_Comando
        ComandoPrezzi.Connection = ConnessioneDB
        TabellaPrezzi = ComandoPrezzi.ExecuteReader
        ' Only the newest row is read, and a NULL price or discount counts as zero.
        If TabellaPrezzi.HasRows = True Then
            TabellaPrezzi.Read()
            If IsDBNull(TabellaPrezzi("PrezzoUnitario")) = False Then
                UltimoPrezzoRiga = TabellaPrezzi("PrezzoUnitario")
            Else
                UltimoPrezzoRiga = 0
            End If

            If IsDBNull(TabellaPrezzi("Sconto1")) = False Then
                UltimoSconto1 = TabellaPrezzi("Sconto1")
            Else
                UltimoSconto1 = 0
            End If

            If IsDBNull(TabellaPrezzi("Sconto2")) = False Then
                UltimoSconto2 = TabellaPrezzi("Sconto2")
            Else
                UltimoSconto2 = 0
            End If
        End If
        ' Closing the reader lets the same command and connection run the sales query below.
        TabellaPrezzi.Close()

        ' A zero price from no row, a NULL or a stored 0 leaves the label at zero. When
        ' UltimoPrezzoImponibile is checked the label shows the discounted net price; otherwise
        ' VAT at the ValoreIva rate is added to it.
        If UltimoPrezzoRiga <> 0 Then
            If UltimoPrezzoImponibile.Checked = True Then
                UltimoPrezzoAcquisto.Text = FormatNumber(CalcolaSconto(UltimoPrezzoRiga, UltimoSconto1, UltimoSconto2), g_DecimaliPrezzo) & " €"
            Else
                UltimoPrezzoAcquisto.Text = FormatNumber(AggiungiIva(CalcolaSconto(UltimoPrezzoRiga, UltimoSconto1, UltimoSconto2), ConvertiInNumero(ValoreIva.Text)), g_DecimaliPrezzo) & " €"
            End If
        End If

        '***** PER ULTIMO PREZZO VENDITA 
        UltimoPrezzoRiga = 0
        ' These resets, with the one above, stop purchase values from reaching the sale label when
        ' no sale row is found.
        UltimoSconto1 = 0
        UltimoSconto2 = 0

        ' Sale lookup, the same query as the purchase one but with DocumentoDaTerzi = 0 and
        ' CreaCredito = 1.
        g_Comando = "Select PrezzoUnitario, Sconto1, Sconto2 From TabellaRighe " &
            "INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaRighe.CodiceDocumento " &
            " WHERE TabellaParametriDocumenti.DocumentoDaTerzi = 0 and TabellaRighe.Articolo = 1 and TabellaRighe.PrezzoUnitario >= 0 " &
            " and TabellaParametriDocumenti.CreaCredito = 1 and TabellaRighe.Codice = '" & ConvertiInStringa(Codice.Text) & "' " &
            " and TabellaRighe.CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "'" &
            " and TabellaRighe.Codice <> ''" &
            " ORDER BY TabellaRighe.DataDocumento DESC"

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        ComandoPrezzi.CommandText = g_Comando
        ComandoPrezzi.Connection = ConnessioneDB
        TabellaVendite = ComandoPrezzi.ExecuteReader
        If TabellaVendite.HasRows = True Then
            TabellaVendite.Read()
            If IsDBNull(TabellaVendite("PrezzoUnitario")) = False Then
                UltimoPrezzoRiga = TabellaVendite("PrezzoUnitario")
            Else
                UltimoPrezzoRiga = 0
            End If

            If IsDBNull(TabellaVendite("Sconto1")) = False Then
                UltimoSconto1 = TabellaVendite("Sconto1")
            Else
                UltimoSconto1 = 0
            End If

            If IsDBNull(TabellaVendite("Sconto2")) = False Then
                UltimoSconto2 = TabellaVendite("Sconto2")
            Else
                UltimoSconto2 = 0
            End If
        End If
        TabellaVendite.Close()

        ' Same display rule as the purchase price: net price or price with VAT, depending on
        ' UltimoPrezzoImponibile.
        If UltimoPrezzoRiga <> 0 Then
            If UltimoPrezzoImponibile.Checked = True Then
                UltimoPrezzoVendita.Text = FormatNumber(CalcolaSconto(UltimoPrezzoRiga, UltimoSconto1, UltimoSconto2), g_DecimaliPrezzo) & " €"
            Else
                UltimoPrezzoVendita.Text = FormatNumber(AggiungiIva(CalcolaSconto(UltimoPrezzoRiga, UltimoSconto1, UltimoSconto2), ConvertiInNumero(ValoreIva.Text)), g_DecimaliPrezzo) & " €"
            End If

        End If
    End Sub

    Public Sub AggiornaGrigliaCodiciABarre()
        ' The grid is hidden and stripped of its source, rows and columns so the rebuild below
        ' starts empty.
        GrigliaCodiciABarre.Visible = False
        GrigliaCodiciABarre.DataSource = Nothing
        GrigliaCodiciABarre.RowCount = 1
        GrigliaCodiciABarre.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaCodiciABarre.ColumnCount = 0
        GrigliaCodiciABarre.Refresh()

        ' Automatic columns are off, so only the five columns built below appear, each bound
        ' through its DataPropertyName.
        GrigliaCodiciABarre.AutoGenerateColumns = False

        Dim Query As String
        ' Val turns empty or non-numeric Indice text into 0, so an item with no index filters on
        ' IndiceArticoloAssociatoOK = 0.
        Query = "Select * From TabellaCodiciABarre " &
            "WHERE IndiceArticoloAssociatoOK = " & Val(Indice.Text) & ""

        ' A failure here is only shown in a message box, and the method goes on to the second
        ' attempt.
        Try
            Dim TabellaVuota As New DataSet
            Dim AdattatoreVuoto As New OleDbDataAdapter(Query, ConnessioneDB)
            AdattatoreVuoto.Fill(TabellaVuota, "TabellaCodiciABarre")
            GrigliaCodiciABarre.DataSource = TabellaVuota
            GrigliaCodiciABarre.DataMember = "TabellaCodiciABarre"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
        End Try

        ' Columns are inserted at fixed positions before binding: 0 index, 1 linked item index, 2
        ' code, 3 active flag, 4 delete image. The handlers below read cells and test column 4 by
        ' these positions.
        Try
            Dim TabellaPiena As New DataSet
            Dim Adattatore As New OleDbDataAdapter(Query, ConnessioneDB)
            Adattatore.Fill(TabellaPiena, "TabellaCodiciABarre")

            Dim TabellaPiena2 As New DataSet
            Dim Adattatore2 As New OleDbDataAdapter(Query, ConnessioneDB)
            Adattatore2.Fill(TabellaPiena2, "TabellaCodiciABarre")

            Dim ColonnaIndice As New DataGridViewTextBoxColumn()
            ColonnaIndice.DataPropertyName = "Indice"
            ColonnaIndice.HeaderText = "Indice"
            ColonnaIndice.Name = "Indice"

            Dim ColonnaIndiceArticoloCollegato As New DataGridViewTextBoxColumn()
            ColonnaIndiceArticoloCollegato.DataPropertyName = "IndiceArticoloAssociatoOK"
            ColonnaIndiceArticoloCollegato.HeaderText = "IndiceArticoloAssociatoOK"
            ColonnaIndiceArticoloCollegato.Name = "IndiceArticoloAssociatoOK"

            Dim ColonnaCodice As New DataGridViewTextBoxColumn()
            ColonnaCodice.DataPropertyName = "CodiceABarre"

            Dim TotalWidth As Integer
            TotalWidth = 1

            ColonnaCodice.HeaderText = "Codice"
            ColonnaCodice.Name = "CodiceABarre"
            ' The code column takes the width of the CodiceABarre text box, and the delete column
            ' below takes the width of the CancellaTuttiCodiciABarre button.
            ColonnaCodice.Width = CodiceABarre.Width

            Dim ColonnaMagazzino As New DataGridViewCheckBoxColumn
            ColonnaMagazzino.DataPropertyName = "Attivo"
            ColonnaMagazzino.HeaderText = ""
            ColonnaMagazzino.Name = "Attivo"
            ColonnaMagazzino.DefaultCellStyle.BackColor = Color.LightYellow
            ColonnaMagazzino.Width = 20

            ' An unbound image column shows PulsantePerImmagine's image on every row, and a click
            ' in it, at index 4, deletes that row's barcode.
            Dim ColonnaCancella As New DataGridViewImageColumn()
            ColonnaCancella.Image = PulsantePerImmagine.Image
            ColonnaCancella.DataPropertyName = ""
            ColonnaCancella.HeaderText = ""
            ColonnaCancella.Name = ""
            ColonnaCancella.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaCancella.Width = CancellaTuttiCodiciABarre.Width

            GrigliaCodiciABarre.Columns.Insert(0, ColonnaIndice)
            GrigliaCodiciABarre.Columns.Insert(1, ColonnaIndiceArticoloCollegato)
            GrigliaCodiciABarre.Columns.Insert(2, ColonnaCodice)
            GrigliaCodiciABarre.Columns.Insert(3, ColonnaMagazzino)
            GrigliaCodiciABarre.Columns.Insert(4, ColonnaCancella)

            GrigliaCodiciABarre.DataSource = TabellaPiena
            GrigliaCodiciABarre.DataMember = "TabellaCodiciABarre"

        Catch ex As Exception
            ' On failure the grid is shown again and the method returns before the steps below,
            ' which index columns by position.
            MessageBox.Show(ex.Message)
            GrigliaCodiciABarre.Visible = True
            Exit Sub
        Finally
        End Try

        ' Both index columns stay hidden but keep their values for the click handler. The checkbox
        ' and image columns cannot be sorted from their headers.
        GrigliaCodiciABarre.Columns(0).Visible = False
        GrigliaCodiciABarre.Columns(1).Visible = False
        GrigliaCodiciABarre.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaCodiciABarre.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        ' Restores the sort saved for this form and grid: the "Colonna" value picks the column and
        ' the "Ordinamento" value gives the direction.
        GrigliaCodiciABarre.Sort(GrigliaCodiciABarre.Columns(FunzioniGenerali.CaricaOrdinamentoGriglia(Me.Name, GrigliaCodiciABarre.Name, "Colonna")), FunzioniGenerali.CaricaOrdinamentoGriglia(Me.Name, GrigliaCodiciABarre.Name, "Ordinamento"))
        GrigliaCodiciABarre.Visible = True
        ' Clearing the selection raises SelectionChanged with no selected rows, which empties the
        ' edit fields.
        GrigliaCodiciABarre.ClearSelection()
    End Sub

    Private Sub GrigliaCodiciABarre_Click(sender As Object, e As EventArgs) Handles GrigliaCodiciABarre.Click
        ' Errors are ignored, so a missing CurrentRow, for example after a click outside any row,
        ' does not stop the handler.
        On Error Resume Next
        GrigliaFornitori.ClearSelection()
        GrigliaCodiciFatturaPA.ClearSelection()
        GrigliaMagazzini.ClearSelection()

        ' Guard against re-entry: while the flag is True the handler only drops the selection.
        If NoGrigliaClick = True Then
            GrigliaCodiciABarre.ClearSelection()
            Exit Sub
        End If

        NoGrigliaClick = True

        ' Cells 0 and 2 are read as formatted text, and the checkbox cell 3 is read by its raw
        ' value.
        IndiceCodiceABarre.Text = GrigliaCodiciABarre.Rows(GrigliaCodiciABarre.CurrentRow.Index).Cells(0).FormattedValue
        CodiceABarre.Text = GrigliaCodiciABarre.Rows(GrigliaCodiciABarre.CurrentRow.Index).Cells(2).FormattedValue
        Attivo.Checked = GrigliaCodiciABarre.Rows(GrigliaCodiciABarre.CurrentRow.Index).Cells(3).Value

        NoGrigliaClick = False

        ' Column 4 is the delete image. Setting the flag afterwards stops the rebuilt grid's
        ' selection events from reloading fields until the next mouse press.
        If GrigliaCodiciABarre.CurrentCellAddress.X = 4 Then
            CancellaCodiceABarre()
            NoGrigliaClick = True
        End If

        ' Restores normal error handling for the rest of the handler.
        On Error GoTo 0
    End Sub

    Private Sub GrigliaCodiciABarre_MouseDown(sender As Object, e As MouseEventArgs) Handles GrigliaCodiciABarre.MouseDown
        NoGrigliaClick = False
    End Sub

    Private Sub GrigliaCodiciABarre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GrigliaCodiciABarre.KeyPress
        Dim NumeroTasto As Int16
        NumeroTasto = Asc(e.KeyChar)
        ' Escape (code 27) empties the edit fields and moves focus to the code box.
        If NumeroTasto = 27 Then
            PulisciCampiCodiciABarre()
            CodiceABarre.Focus()
        End If
    End Sub

    Private Sub GrigliaCodiciABarre_SelectionChanged(sender As Object, e As EventArgs) Handles GrigliaCodiciABarre.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        If GrigliaCodiciABarre.SelectedRows.Count > 0 Then
            ' Runs the click logic for the selected row, and that handler reads neither sender nor
            ' e.
            GrigliaCodiciABarre_Click("", AcceptButton)
        Else
            PulisciCampiCodiciABarre()
        End If
    End Sub

    Private Sub GrigliaCodiciABarre_KeyDown(sender As Object, e As KeyEventArgs) Handles GrigliaCodiciABarre.KeyDown
        ' Enter is swallowed so the grid does not move to the next row.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Delete Then
            ' Delete removes the barcode whose index the last selection copied into
            ' IndiceCodiceABarre.
            CancellaCodiceABarre()
        End If
    End Sub

    Private Sub GrigliaCodiciABarre_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaCodiciABarre.ColumnHeaderMouseClick
        PulisciCampiCodiciABarre()
        ' Saves the grid's current sort column and direction for this form and grid.
        SalvaOrdinamentoGriglia(Me.Name, GrigliaCodiciABarre.Name, e.ColumnIndex)
    End Sub

    Public Sub SalvaOrdinamentoGriglia(NomeForm As String, NomeGriglia As String, NumeroColonnaCliccata As Integer)
        Dim ComandoOrdinamento As New OleDbCommand
        Dim TabellaInseriOrdinamento As OleDbDataReader
        ' With no sorted column there is nothing to save, and no row is written.
        If GrigliaCodiciABarre.SortedColumn Is Nothing Then Exit Sub


        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        ComandoOrdinamento.CommandText = g_Comando
        ComandoOrdinamento.Connection = ConnessioneDB
        TabellaInseriOrdinamento = ComandoOrdinamento.ExecuteReader

        ' HasRows below reflects whether any row matched, whether or not Read succeeded.
        TabellaInseriOrdinamento.Read()

        If TabellaInseriOrdinamento.HasRows = False Then
            'INSERT 
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando = g_Comando + "VALUES ("
            g_Comando = g_Comando + "'" & ConvertiInStringa(NomeForm) & "',"
            g_Comando = g_Comando + "'" & ConvertiInStringa(NomeGriglia) & "',"
            ' Colonna stores the index of the grid's sorted column, which may differ from the
            ' clicked column, whose DataPropertyName goes into NomeColonnaDB.
            g_Comando = g_Comando + "" & Val(GrigliaCodiciABarre.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando = g_Comando + "'" & ConvertiInStringa(GrigliaCodiciABarre.Columns(NumeroColonnaCliccata).DataPropertyName) & "',"
            ' SortOrder minus 1 gives Ascending (1) as 0 and Descending (2) as 1, the values later
            ' passed as the sort direction.
            g_Comando = g_Comando + "" & Val(GrigliaCodiciABarre.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando = g_Comando + ")"

        Else
            'UPDATE
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando = g_Comando + "Form = '" & ConvertiInStringa(NomeForm) & "', "
            g_Comando = g_Comando + "Griglia = '" & ConvertiInStringa(NomeGriglia) & "', "
            g_Comando = g_Comando + "Colonna = " & Val(GrigliaCodiciABarre.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando = g_Comando + "NomeColonnaDB = '" & ConvertiInStringa(GrigliaCodiciABarre.Columns(NumeroColonnaCliccata).DataPropertyName) & "', "
            g_Comando = g_Comando + "Ordinamento = " & Val(GrigliaCodiciABarre.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "

            g_Comando = g_Comando + "WHERE Form = '" & ConvertiInStringa(NomeForm) & "' and Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        End If
        ' The reader is closed before the insert or update runs on the same command.
        TabellaInseriOrdinamento.Close()

        ComandoOrdinamento.CommandText = g_Comando
        ComandoOrdinamento.Connection = ConnessioneDB
        ComandoOrdinamento.ExecuteNonQuery()

        ComandoOrdinamento.Dispose()


    End Sub

    Public Sub CancellaCodiceABarre()
        Dim ComandoCancella As New OleDbCommand

        ' The flag stays True throughout the delete and is reset on every exit path.
        NoAggiornaActivate = True

        ' An index of 0 means no barcode is selected, because the fields are empty or not numeric.
        If Val(IndiceCodiceABarre.Text) = 0 Then
            MsgBox("Attenzione selezionare il codice a barre da cancellare!", vbCritical)
            NoAggiornaActivate = False
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare il codice a barre selezionato?", vbYesNo + vbQuestion) = vbNo Then
            ' On No the selection is dropped, and nothing is deleted.
            GrigliaCodiciABarre.ClearSelection()
            NoAggiornaActivate = False
            Exit Sub
        End If

        ' One barcode is deleted by its own index, the value taken from hidden cell 0.
        g_Comando = "DELETE from TabellaCodiciABarre where indice = " & Val(IndiceCodiceABarre.Text) & ""

        ComandoCancella.CommandText = g_Comando
        ComandoCancella.Connection = ConnessioneDB
        ComandoCancella.ExecuteNonQuery()
        ComandoCancella.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            ' The log text reads CodiceABarre before PulisciCampiCodiciABarre empties it below.
            ScriviLog(g_Utente,
            My.Computer.Name,
            Date.Now,
            "Cancellazione codice aggiuntivo (Articolo: " & Codice.Text & " - " & Descrizione.Text & " - Codice cancellato: " & CodiceABarre.Text & ")",
            False)
        End If
        ' The grid is rebuilt from the table and the fields are emptied, so no deleted row stays
        ' on screen or in the fields.
        AggiornaGrigliaCodiciABarre()
        PulisciCampiCodiciABarre()
        NoAggiornaActivate = False
    End Sub

    Private Sub CancellaTuttiCodiciABarre_Click(sender As Object, e As EventArgs) Handles CancellaTuttiCodiciABarre.Click

        NoAggiornaActivate = True

        ' With no rows to delete, the fields are emptied and the flag is reset before returning.
        If GrigliaCodiciABarre.RowCount = 0 Then
            MsgBox("Nessun codice a barre da cancellare!", vbCritical)
            PulisciCampiCodiciABarre()
            NoAggiornaActivate = False
            Exit Sub
        End If
        If MsgBox("Attenzione, cancellare tutti i codici a barre associati all'articolo " & Descrizione.Text & "?", vbYesNo + vbQuestion) = vbNo Then
            NoAggiornaActivate = True
            PulisciCampiCodiciABarre()
            NoAggiornaActivate = False
            Exit Sub
        End If

        ' Deletes, rebuilds and empties the fields; the log is written only after that succeeds.
        CancellaCodiciAssociatiArticolo()
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente,
            My.Computer.Name,
            Date.Now,
            "Cancellazione multipla codici aggiuntivi (Articolo: " & Codice.Text & " - " & Descrizione.Text & ")",
            False)
        End If
        NoAggiornaActivate = False

    End Sub

    Public Sub CancellaCodiciAssociatiArticolo()
        Dim ComandoCancella As New OleDbCommand
        ' Deletes by the trimmed item code in CodiceArticoloAssociato, while the grid lists rows
        ' by IndiceArticoloAssociatoOK.
        g_Comando = "DELETE from TabellaCodiciABarre WHERE CodiceArticoloAssociato = '" & ConvertiInStringa(Trim(Codice.Text)) & "'"

        ComandoCancella.CommandText = g_Comando
        ComandoCancella.Connection = ConnessioneDB
        ComandoCancella.ExecuteNonQuery()
        ComandoCancella.Dispose()
        AggiornaGrigliaCodiciABarre()
        PulisciCampiCodiciABarre()
    End Sub

    Private Sub GrigliaCodiciABarre_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaCodiciABarre.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaCodiciABarre_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaCodiciABarre.CellMouseMove
        ' The hand cursor marks the delete column at index 4, and leaving a cell restores the
        ' default cursor.
        If e.ColumnIndex = 4 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CodiceABarre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodiceABarre.KeyPress
        Dim NumeroTasto As Int16
        NumeroTasto = Asc(e.KeyChar)
        ' Enter (code 13) in the code box runs the insert handler, passing placeholder arguments.
        If NumeroTasto = 13 Then
            InserisciCodiceABarre_Click("", AcceptButton)
        End If
    End Sub

End Class
