Partial Class F_Documenti
    Inherits System.Windows.Forms.Form

 ''' <summary>
 ''' Rebuilds the reference grid with seven unsortable columns in fixed order: 0 record key, 1
 ''' owning document key, 2 referenced document key (these three hidden), 3 document, 4 number, 5
 ''' date, 6 delete image. The loading, saving, insertion and click code all address cells by these
 ''' positions, so reordering or inserting a column here must be matched there.
 ''' </summary>
 Public Sub DimensionaGrigliaRiferimenti()

        ' Errors raised while the grid is emptied are ignored; normal error handling resumes right
        ' after.
        On Error Resume Next
        ' The old rows and columns are dropped only while the grid is shown or
        ' CliccatoTrasformaDocumentoIn is True.
        If GrigliaRiferimenti.Visible Or CliccatoTrasformaDocumentoIn = True Then
            GrigliaRiferimenti.DataSource = Nothing
            GrigliaRiferimenti.RowCount = 0
            GrigliaRiferimenti.ColumnCount = 0

            GrigliaRiferimenti.Refresh()
        End If
        On Error GoTo 0


        Dim Indice As New DataGridViewTextBoxColumn
        Dim IndiceDocumentoAssociato As New DataGridViewTextBoxColumn
        Dim IndiceDocumentoRiferimento As New DataGridViewTextBoxColumn
        Dim DataRiferimento As New DataGridViewTextBoxColumn

        Dim CancellaRiferimento As New DataGridViewImageColumn


        Indice.HeaderText = "Indice"
        Indice.Width = 20

        IndiceDocumentoAssociato.HeaderText = "IndiceDocumentoAssociato"
        Indice.Width = 20

        IndiceDocumentoRiferimento.HeaderText = "IndiceDocumentoRiferimento"
        Indice.Width = 20

        ' The Documento column is an existing column of the form rather than one built here, and
        ' its width follows the form: a form 1400 wide gives 1400 - 1280 + 250 = 370.
        ColumnRiferimentoDocumento.HeaderText = "Documento"
        ColumnRiferimentoDocumento.Width = Me.Width - 1280 + 250

        ColumnRiferimentoDocumento.DefaultCellStyle.BackColor = System.Drawing.Color.White
        ColumnRiferimentoDocumento.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        ColumnRiferimentoDocumento.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black


        DataRiferimento.HeaderText = "Numero"
        ' The number and date columns take the widths of the input boxes that feed them.
        DataRiferimento.Width = NumeroDocumentoRiferimento.Width
        ' White selection colours make a selected cell look unselected; GrigliaRiferimenti_Click
        ' changes them only to highlight a row offered for deletion.
        DataRiferimento.DefaultCellStyle.BackColor = System.Drawing.Color.White
        DataRiferimento.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        DataRiferimento.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black

        Dim temp As New DataGridViewTextBoxColumn
        temp.HeaderText = "Data"
        temp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        temp.Width = DataDocumentoRiferimento.Width
        temp.DefaultCellStyle.BackColor = System.Drawing.Color.White
        temp.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        temp.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black


        ' The delete column shows, in every row, the image taken from PulsantePerImmagine.
        CancellaRiferimento.Image = PulsantePerImmagine.Image
        CancellaRiferimento.HeaderText = ""
        CancellaRiferimento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        CancellaRiferimento.Width = 25
        CancellaRiferimento.DefaultCellStyle.BackColor = System.Drawing.Color.White
        CancellaRiferimento.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        CancellaRiferimento.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black

        GrigliaRiferimenti.Columns.Insert(0, Indice)
        GrigliaRiferimenti.Columns.Insert(1, IndiceDocumentoAssociato)
        GrigliaRiferimenti.Columns.Insert(2, IndiceDocumentoRiferimento)

        GrigliaRiferimenti.Columns.Insert(3, ColumnRiferimentoDocumento)
        GrigliaRiferimenti.Columns.Insert(4, DataRiferimento)
        GrigliaRiferimenti.Columns.Insert(5, temp)

        GrigliaRiferimenti.Columns.Insert(6, CancellaRiferimento)

        ' Hidden columns 0 to 2 carry keys that the loader fills and the save code reads, not data
        ' for the user.
        GrigliaRiferimenti.Columns.Item(0).Visible = False
        GrigliaRiferimenti.Columns.Item(1).Visible = False
        GrigliaRiferimenti.Columns.Item(2).Visible = False

        ' With sorting off, rows keep the order they were given: newest date first from the
        ' loader, new entries at the top from the insert button.
        GrigliaRiferimenti.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiferimenti.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiferimenti.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiferimenti.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiferimenti.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiferimenti.Columns.Item(5).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiferimenti.Columns.Item(6).SortMode = DataGridViewColumnSortMode.NotSortable


    End Sub

#Region "INIZIO SEZIONE RIFERIMENTI"

    ''' <summary>
    ''' Enter moves the focus on to the number box; marking the key handled keeps it from reaching
    ''' the box.
    ''' </summary>
    Private Sub RiferimentoDocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RiferimentoDocumento.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then NumeroDocumentoRiferimento.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub NumeroDocumentoRiferimento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroDocumentoRiferimento.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then DataDocumentoRiferimento.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub DataDocumentoRiferimento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataDocumentoRiferimento.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter on the date box finishes the entry: the text is normalised, blanked if it is not a
        ' valid date, and the insertion runs as if the insert button were clicked, where an empty
        ' date then fails the date check.
        If KeyAscii = 13 Then
            DataDocumentoRiferimento.Text = ConvertiInDataSenzaMsgbox(DataDocumentoRiferimento.Text)
            If IsDateCris(DataDocumentoRiferimento.Text) = False Then DataDocumentoRiferimento.Text = ""

            ' InserisciRiferimento_Click does not use its arguments, so the values passed here
            ' have no effect.
            InserisciRiferimento_Click("", AcceptButton)
        End If
    End Sub

    Private Sub DataDocumentoRiferimento_DoubleClick(sender As Object, e As EventArgs) Handles DataDocumentoRiferimento.DoubleClick
        On Error Resume Next
        ' g_DataSelezionata carries the date both ways: F_Calendario starts from the current text
        ' and leaves its choice there; an empty result keeps the box unchanged.
        g_DataSelezionata = DataDocumentoRiferimento.Text
        'Copia per F_Calendario.
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then DataDocumentoRiferimento.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub DataDocumentoRiferimento_LostFocus(sender As Object, e As EventArgs) Handles DataDocumentoRiferimento.LostFocus
        ' Normalising on leave means the box holds either a valid date or nothing, which
        ' InserisciRiferimento_Click then checks with IsDateCris.
        DataDocumentoRiferimento.Text = ConvertiInDataSenzaMsgbox(DataDocumentoRiferimento.Text)
        If IsDateCris(DataDocumentoRiferimento.Text) = False Then DataDocumentoRiferimento.Text = ""
    End Sub


    ''' <summary>
    ''' True when the mouse stands on the grid's current cell and that cell is in column Colonna, so a
    ''' click on empty grid space does not act on the cell left current.
    ''' </summary>
    Function ClicSullaCellaCorrente(ByVal Griglia As DataGridView, ByVal Colonna As Integer) As Boolean
        ' MousePosition is in screen coordinates, so it is converted to the grid's client
        ' coordinates before the hit test.
        Dim PuntoClic As System.Drawing.Point = Griglia.PointToClient(Control.MousePosition)
        Dim Colpito As DataGridView.HitTestInfo = Griglia.HitTest(PuntoClic.X, PuntoClic.Y)
        ' A click on a header, on empty space or on another row returns False even when the
        ' current cell is in the requested column.
        Return Colpito.Type = DataGridViewHitTestType.Cell And Colpito.ColumnIndex = Colonna And Colpito.RowIndex = Griglia.CurrentCellAddress.Y
    End Function

    Private Sub GrigliaRiferimenti_Click(sender As Object, e As EventArgs) Handles GrigliaRiferimenti.Click
        On Error Resume Next
        Dim i As Integer = 0

        For i = 0 To GrigliaRiferimenti.ColumnCount - 1
            ' Each click first restores the white selection look on every column, so no row
            ' appears selected.
            GrigliaRiferimenti.Columns(i).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
            GrigliaRiferimenti.Columns(i).DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Next

        ' When the current cell is in the delete column, the whole row is painted in the selection
        ' blue while the confirmation box asks about it.
        If GrigliaRiferimenti.CurrentCellAddress.X = 6 Then
            For i = 0 To GrigliaRiferimenti.ColumnCount - 1
                GrigliaRiferimenti.Columns(i).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(51, 153, 255)
                GrigliaRiferimenti.Columns(i).DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
            Next
        End If

        ' The current cell alone is not enough: the pointer must also be on that cell, otherwise a
        ' click elsewhere in the grid would offer to delete the row left current.
        If GrigliaRiferimenti.CurrentCellAddress.X = 6 And ClicSullaCellaCorrente(GrigliaRiferimenti, 6) Then

            'Msgbox qui qua
            If MsgBox("Cancellare il riferimento selezionato?", vbQuestion + vbYesNo) = vbYes Then
                ' Only the grid row goes; the table follows later, when
                ' SalvaDocumentiDiRiferimento deletes and reinserts every row of the document.
                GrigliaRiferimenti.Rows.RemoveAt(GrigliaRiferimenti.CurrentRow.Index)

                ' When DaTerzi is checked the header reference fields are emptied and CreaScadenze
                ' is called.
                If DaTerzi.Checked = True Then
                    Riferimento.Text = ""
                    NumeroRiferimento.Text = ""
                    DataRiferimento.Text = ""
                    CreaScadenze()
                End If

                ' Modificato marks the document as changed so the edit is noticed before leaving
                ' it.
                Modificato = True
            End If


            ' The white look is restored after the question whatever the answer.
            For i = 0 To GrigliaRiferimenti.ColumnCount - 1
                GrigliaRiferimenti.Columns(i).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
                GrigliaRiferimenti.Columns(i).DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
            Next
        End If

        GrigliaRiferimenti.ClearSelection()

        On Error GoTo 0
    End Sub

    Private Sub GrigliaRiferimenti_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaRiferimenti.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaRiferimenti_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaRiferimenti.CellMouseMove
        ' The hand cursor marks column 6 as the clickable delete column; CellMouseLeave puts the
        ' default back.
        If e.ColumnIndex = 6 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub PulisciCampiRiferimento_Click(sender As Object, e As EventArgs) Handles PulisciCampiRiferimento.Click
        PulisciCampiDocumentiDiRiferimento()
        RiferimentoDocumento.Focus()
    End Sub

    ''' <summary>
    ''' Clears only the three input boxes and the selection; rows already in the grid stay.
    ''' </summary>
    Sub PulisciCampiDocumentiDiRiferimento()
        RiferimentoDocumento.Text = ""
        NumeroDocumentoRiferimento.Text = ""
        DataDocumentoRiferimento.Text = ""
        GrigliaRiferimenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Refills the grid from TabellaRiferimentiDocumenti for the document whose key is in Indice;
    ''' Val turns an empty or non-numeric key into 0.
    ''' </summary>
    Sub CaricaDocumentiDiRiferimento()
        Dim Comando As New OleDb.OleDbCommand
        GrigliaRiferimenti.RowCount = 0

        ' Newest date first, ties broken by record key, the same order
        ' InserisciUltimoRiferimentoNeiCampiRiferimento uses to pick its row.
        Comando.CommandText = "Select * FROM TabellaRiferimentiDocumenti " & _
                              "where IndiceDocumentoAssociato = " & Val(Indice.Text) & " " & _
                              "order by DataDocumentoRiferimento DESC, Indice "
        Comando.Connection = ConnessioneDB

        Dim RiferimentoReader As OleDb.OleDbDataReader = Comando.ExecuteReader()
        Dim Riga As Integer = 0

        If RiferimentoReader.HasRows = True Then
            Do While RiferimentoReader.Read()

                ' After RowCount = 0 the added rows are numbered from 0, so Riga always points at
                ' the row just added.
                GrigliaRiferimenti.Rows.Add()

                GrigliaRiferimenti.Rows(Riga).Cells(0).Value = RiferimentoReader("Indice")
                GrigliaRiferimenti.Rows(Riga).Cells(1).Value = RiferimentoReader("IndiceDocumentoAssociato")
                GrigliaRiferimenti.Rows(Riga).Cells(2).Value = RiferimentoReader("IndiceDocumentoRiferimento")
                GrigliaRiferimenti.Rows(Riga).Cells(3).Value = RiferimentoReader("DocumentoRiferimento")
                GrigliaRiferimenti.Rows(Riga).Cells(4).Value = RiferimentoReader("NumeroDocumentoRiferimento")
                ' The stored date is shown in the short date format, the same form
                ' InserisciRiferimento_Click writes.
                GrigliaRiferimenti.Rows(Riga).Cells(5).Value = FormatDateTime(RiferimentoReader("DataDocumentoRiferimento"), DateFormat.ShortDate)

                Riga = Riga + 1

            Loop
        End If

        RiferimentoReader.Close()
        GrigliaRiferimenti.ClearSelection()
    End Sub

    ''' <summary>
    ''' Saving replaces rather than merges: every stored reference of the document is deleted, then
    ''' each grid row is inserted again, so rows removed in the grid disappear from the table.
    ''' </summary>
    Sub SalvaDocumentiDiRiferimento()
        Dim Comando As New OleDb.OleDbCommand
        g_Comando = "DELETE from TabellaRiferimentiDocumenti where IndiceDocumentoAssociato = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' With no rows only the delete runs, and the document's own reference fields are not
        ' refreshed.
        If GrigliaRiferimenti.RowCount > 0 Then

            ' Column 0, the old record key, is not written; column 2 goes through Val, and rows
            ' added by the insert button never set it.
            For i As Integer = 0 To GrigliaRiferimenti.RowCount - 1

                g_Comando = "INSERT INTO TabellaRiferimentiDocumenti (IndiceDocumentoAssociato, IndiceDocumentoRiferimento, DocumentoRiferimento, NumeroDocumentoRiferimento, DataDocumentoRiferimento ) "

                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
                g_Comando = g_Comando & "" & Val(GrigliaRiferimenti.Rows(i).Cells(2).Value) & ", "

                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaRiferimenti.Rows(i).Cells(3).FormattedValue) & "', "

                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaRiferimenti.Rows(i).Cells(4).FormattedValue) & "', "

                ' The date is parsed back with DateValue from its displayed short form.
                g_Comando = g_Comando & "'" & DateValue(GrigliaRiferimenti.Rows(i).Cells(5).FormattedValue) & "' "

                g_Comando = g_Comando & ")"

                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()

            Next

            'Inseriamo l'ultimo riferimento
            InserisciUltimoRiferimentoNeiCampiRiferimento(Val(Indice.Text))
        End If
    End Sub

    ''' <summary>
    ''' Copies the newest reference of document IndiceDocumentoTMP into that document's row in
    ''' TabellaDocumenti and into the form's header fields. With two references of different dates
    ''' the later one wins; equal dates fall back to the lower record key. With none, the text
    ''' fields become empty and the date is stored as NULL.
    ''' </summary>
    Sub InserisciUltimoRiferimentoNeiCampiRiferimento(ByVal IndiceDocumentoTMP As Long)
        Dim Comando As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand

        ' These locals share names with form controls, so the controls are reached through Me
        ' further down.
        Dim Riferimento As String = ""
        Dim NumeroDocumento As String = ""
        Dim DataRiferimento As String = ""
        ' This local hides the shared g_Comando, so the shared value is left as it was.
        Dim g_Comando As String

        g_Comando = "Select * FROM TabellaRiferimentiDocumenti " & _
        "where IndiceDocumentoAssociato = " & Val(IndiceDocumentoTMP) & " " & _
        "ORDER BY DataDocumentoRiferimento DESC, Indice "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim RiferimentoReader As OleDb.OleDbDataReader = Comando.ExecuteReader()

        If RiferimentoReader.HasRows = True Then

            ' Only the first row is read, because the ordering puts the newest reference there.
            RiferimentoReader.Read()

            Riferimento = RiferimentoReader("DocumentoRiferimento")
            NumeroDocumento = RiferimentoReader("NumeroDocumentoRiferimento")
            DataRiferimento = RiferimentoReader("DataDocumentoRiferimento")


        End If

        RiferimentoReader.Close()

        g_Comando = "UPDATE TabellaDocumenti SET "
        g_Comando = g_Comando & "Riferimento = '" & ConvertiInStringa(Riferimento) & "', "

        ' Only a valid date is quoted; an empty or invalid one is written as NULL.
        If IsDateCris(DataRiferimento) = True Then
            g_Comando = g_Comando & "DataRiferimento = '" & DateValue(DataRiferimento) & "', "
        Else
            g_Comando = g_Comando & "DataRiferimento = NULL, "
        End If

        g_Comando = g_Comando & "NumeroRiferimento = '" & ConvertiInStringa(NumeroDocumento) & "' "

        g_Comando = g_Comando & "WHERE indice = " & Val(IndiceDocumentoTMP) & " "

        Comando2.CommandText = g_Comando
        Comando2.Connection = ConnessioneDB
        Comando2.ExecuteNonQuery()
        Comando2.Dispose()

        Me.Riferimento.Text = Riferimento
        Me.NumeroRiferimento.Text = NumeroDocumento
        Me.DataRiferimento.Text = DataRiferimento

    End Sub

    ''' <summary>
    ''' True when a document with a different key already stores a reference with the same document
    ''' text, number and date; the current document's own rows are excluded.
    ''' </summary>
    Function DocumentoDiRiferimentoUtilizzato() As Boolean
        Dim Comando As New OleDb.OleDbCommand

        Dim DocumentoUtilizzato As Boolean = False
        g_Comando = "Select * from TabellaRiferimentiDocumenti where IndiceDocumentoAssociato <> " & Val(Indice.Text) & " and DocumentoRiferimento = '" & _
                    ConvertiInStringa(RiferimentoDocumento.Text) & "' and NumeroDocumentoRiferimento = '" & _
                    ConvertiInStringa(NumeroDocumentoRiferimento.Text) & "' and DataDocumentoRiferimento = datevalue('" & _
                    DataDocumentoRiferimento.Text & "') "

        ' When g_ArchivioinCloud is set, the query passes through TraduciQueryPerSQL before it
        ' runs.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim DocumentoRiferimentoReader As OleDb.OleDbDataReader = Comando.ExecuteReader()
        If DocumentoRiferimentoReader.HasRows Then
            DocumentoUtilizzato = True
        End If

        DocumentoRiferimentoReader.Close()

        DocumentoDiRiferimentoUtilizzato = DocumentoUtilizzato

    End Function

    ''' <summary>
    ''' Checks run in the order document, number, date; the first one missing shows a message and
    ''' puts the focus on that box.
    ''' </summary>
    Sub InserisciRiferimento_Click(sender As Object, e As EventArgs) Handles InserisciRiferimento.Click
        If RiferimentoDocumento.Text = "" Then
            MsgBox("Valorizzare il documento di riferimento!", vbCritical)
            RiferimentoDocumento.Focus()


        ElseIf NumeroDocumentoRiferimento.Text = "" Then
            MsgBox("Valorizzare il numero del documento di riferimento!", vbCritical)
            NumeroDocumentoRiferimento.Focus()


        ElseIf IsDateCris(DataDocumentoRiferimento.Text) = False Then
            MsgBox("Valorizzare la data del documento di riferimento!", vbCritical)
            DataDocumentoRiferimento.Focus()


        Else

            ' Autofattura documents, and DaTerzi documents with CreaCreditoDebito filled, accept
            ' one reference only; the limit is lifted while CliccatoTrasformaDocumentoIn is set.
            If (TipologiaParametriDocumento.Text = "Autofattura" Or (DaTerzi.Checked = True And CreaCreditoDebito.Text <> "")) _
            And CliccatoTrasformaDocumentoIn = False Then


                If GrigliaRiferimenti.RowCount > 0 Then
                    MsgBox("Attenzione, questo tipo di documento può contenere un solo documento di riferimento!", vbCritical)
                    DataDocumentoRiferimento.Focus()
                    Exit Sub
                End If
            End If




            ' The duplicate check runs only for DaTerzi documents, and the user may still go
            ' ahead.
            If (DaTerzi.Checked = True) Then
                If DocumentoDiRiferimentoUtilizzato() = True Then
                    If MsgBox("Attenzione, esiste già un documento con questo riferimento, continuare ugualmente?", vbQuestion + vbYesNo) = vbNo Then
                        RiferimentoDocumento.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' The new reference goes in at the top, matching the newest-first order; column 1 gets
            ' the current document key while columns 0 and 2 stay empty.
            GrigliaRiferimenti.Rows.Insert(0, 1)
            GrigliaRiferimenti.Rows(0).Cells(1).Value = Val(Indice.Text)
            GrigliaRiferimenti.Rows(0).Cells(3).Value = RiferimentoDocumento.Text
            GrigliaRiferimenti.Rows(0).Cells(4).Value = NumeroDocumentoRiferimento.Text
            ' The date is reformatted to the short form so saving can parse it back with
            ' DateValue.
            GrigliaRiferimenti.Rows(0).Cells(5).Value = FormatDateTime(DateValue(DataDocumentoRiferimento.Text), DateFormat.ShortDate)
            GrigliaRiferimenti.ClearSelection()

            PulisciCampiDocumentiDiRiferimento()

            ' The header fields are filled only when the grid holds exactly one row, that is for
            ' the first reference added, and CreaScadenze is then called.
            If (DaTerzi.Checked = True Or TipologiaParametriDocumento.Text = "Autofattura") And GrigliaRiferimenti.RowCount = 1 Then
                Riferimento.Text = GrigliaRiferimenti.Rows(0).Cells(3).FormattedValue
                NumeroRiferimento.Text = GrigliaRiferimenti.Rows(0).Cells(4).FormattedValue
                DataRiferimento.Text = GrigliaRiferimenti.Rows(0).Cells(5).FormattedValue
                CreaScadenze()
            End If

            Modificato = True

            RiferimentoDocumento.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The three print options are stored per document code under keys such as F_Documenti_
    ''' followed by the code and _StampaUltimoRiferimento; every handler writes all three, so the
    ''' stored values follow whichever option changed.
    ''' </summary>
    Private Sub StampaUltimoRiferimento_MouseUp(sender As Object, e As MouseEventArgs) Handles StampaUltimoRiferimento.MouseUp

        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaUltimoRiferimento", ConvertiTrueFalse(StampaUltimoRiferimento.Checked))
        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaTuttiRiferimenti", ConvertiTrueFalse(StampaTuttiRiferimenti.Checked))
        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_NonStampareRiferimenti", ConvertiTrueFalse(NonStampareRiferimenti.Checked))

    End Sub

    Private Sub StampaTuttiRiferimenti_MouseUp(sender As Object, e As MouseEventArgs) Handles StampaTuttiRiferimenti.MouseUp

        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaTuttiRiferimenti", ConvertiTrueFalse(StampaTuttiRiferimenti.Checked))
        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaUltimoRiferimento", ConvertiTrueFalse(StampaUltimoRiferimento.Checked))
        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_NonStampareRiferimenti", ConvertiTrueFalse(NonStampareRiferimenti.Checked))

    End Sub

    Private Sub NonStampareRiferimenti_MouseUp(sender As Object, e As MouseEventArgs) Handles NonStampareRiferimenti.MouseUp

        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_NonStampareRiferimenti", ConvertiTrueFalse(NonStampareRiferimenti.Checked))
        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaUltimoRiferimento", ConvertiTrueFalse(StampaUltimoRiferimento.Checked))
        ScriviVarInteger("F_Documenti_" & CodiceDocumento.Text & "_StampaTuttiRiferimenti", ConvertiTrueFalse(StampaTuttiRiferimenti.Checked))
    End Sub

#End Region
#Region "INIZIO PARTE ULTERIORI INFORMAZIONI"
    ''' <summary>
    ''' Enter walks the transport fields in order: TrasportoAMezzoDi, start date, start time,
    ''' Causale, Porto, Aspetto, Colli, UMPeso; each handler swallows the key.
    ''' </summary>
    Private Sub TrasportoAMezzoDi_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TrasportoAMezzoDi.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then DataInizioTrasporto.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub DataInizioTrasporto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataInizioTrasporto.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then OraInizioTrasporto.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    ''' <summary>
    ''' Same calendar exchange through g_DataSelezionata as the reference date box.
    ''' </summary>
    Private Sub DataInizioTrasporto_DoubleClick(sender As Object, e As EventArgs) Handles DataInizioTrasporto.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataInizioTrasporto.Text
        'Copia per F_Calendario.
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then DataInizioTrasporto.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub DataInizioTrasporto_LostFocus(sender As Object, e As EventArgs) Handles DataInizioTrasporto.LostFocus
        ' Here ConvertiInData is used rather than ConvertiInDataSenzaMsgbox; an invalid result
        ' still ends as an empty box.
        DataInizioTrasporto.Text = ConvertiInData(DataInizioTrasporto.Text)
        If IsDateCris(DataInizioTrasporto.Text) = False Then DataInizioTrasporto.Text = ""
    End Sub

    Private Sub OraInizioTrasporto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles OraInizioTrasporto.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Causale.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Causale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Causale.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Porto.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Porto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Porto.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Aspetto.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Aspetto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Aspetto.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then Colli.Focus()
        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub

    Private Sub Colli_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Colli.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then UMPeso.Focus()

        ' The point key is turned into a comma, so both keys enter the same decimal separator.
        If KeyAscii = 46 Then
            e.KeyChar = Chr(44) 'Inserisco la virgola => "," 
        End If

        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)
    End Sub
#End Region


End Class
