' Keeps the grid of documents waiting to be grouped and fills the fields that describe the target
' document. The grid is rebuilt from nothing with nine fixed columns, and a click on a column 7
' cell removes that row. Changing the target code loads type and numbering group, then series,
' then proposes the next number, which depends on the group just loaded. A separate function
' checks whether a document with that year, code, number and series already exists. Every query
' goes through the shared g_Comando string and ConnessioneDB.
Imports System.Data.OleDb
Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid rather than clearing it, so any rows are discarded. It serves both the
    ''' first setup and the cancelling of a grouping. The grid stays hidden while the columns are
    ''' swapped.
    ''' </summary>
    Public Sub AggiornaGrigliaDocumentiDaRaggruppare()
        GrigliaDocumentiDaRaggruppare.Visible = False
        GrigliaDocumentiDaRaggruppare.DataSource = Nothing
        ' Rows are cut down before the columns go. Once ColumnCount reaches 0, the grid holds no
        ' rows either.
        GrigliaDocumentiDaRaggruppare.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        GrigliaDocumentiDaRaggruppare.CurrentCell = Nothing
        GrigliaDocumentiDaRaggruppare.ColumnCount = 0
        GrigliaDocumentiDaRaggruppare.Refresh()

        Dim CV0 As New DataGridViewTextBoxColumn
        Dim CV1 As New DataGridViewTextBoxColumn
        Dim CV2 As New DataGridViewTextBoxColumn
        ' With As New, CV3 and CV4 each get their own column instance.
        Dim CV3, CV4 As New DataGridViewTextBoxColumn
        Dim CV5 As New DataGridViewTextBoxColumn
        Dim CV6 As New DataGridViewTextBoxColumn
        Dim CV7 As New DataGridViewImageColumn
        Dim CV8 As New DataGridViewTextBoxColumn

        CV0.HeaderText = "Indice"
        CV0.Width = 50
        CV1.HeaderText = "Codice"
        CV1.Width = 70
        CV2.HeaderText = "Documento"
        CV2.Width = 140
        CV3.HeaderText = "N°"
        CV3.Width = 50
        CV3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        CV4.HeaderText = "S."
        CV4.Width = 30
        CV5.HeaderText = "Data"
        CV5.Width = 75
        CV6.HeaderText = "Ragione Sociale"
        CV6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        ' Every row shows the image taken from PulsantePerImmagine as its remove icon. The click
        ' and cursor handlers find this column by index 7, so the insertion order below must not
        ' change.
        CV7.Image = PulsantePerImmagine.Image
        CV7.DataPropertyName = ""
        CV7.HeaderText = ""
        CV7.Name = ""
        CV7.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        CV7.Width = 29
        CV8.HeaderText = "PrezziIvaInclusa"
        CV8.Width = 240

        GrigliaDocumentiDaRaggruppare.Columns.Insert(0, CV0)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(1, CV1)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(2, CV2)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(3, CV3)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(4, CV4)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(5, CV5)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(6, CV6)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(7, CV7)
        GrigliaDocumentiDaRaggruppare.Columns.Insert(8, CV8)

        ' Indice, Documento and PrezziIvaInclusa stay in each row as values but are not shown.
        GrigliaDocumentiDaRaggruppare.Columns(0).Visible = False
        GrigliaDocumentiDaRaggruppare.Columns(2).Visible = False
        GrigliaDocumentiDaRaggruppare.Columns(8).Visible = False

        ' With sorting off, rows keep the order in which they were added.
        For r = 0 To GrigliaDocumentiDaRaggruppare.ColumnCount - 1
            GrigliaDocumentiDaRaggruppare.Columns(r).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaDocumentiDaRaggruppare.Visible = True
        GrigliaDocumentiDaRaggruppare.ClearSelection()
    End Sub

    Private Sub CancellazioneMultipla_Click(sender As System.Object, e As System.EventArgs) Handles CancellazioneMultipla.Click
        Dim risposta As Integer
        risposta = MsgBox("Attenzione annullare il raggruppamento dei documenti inseriti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If risposta = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Rebuilding the grid is how the whole list is dropped.
        AggiornaGrigliaDocumentiDaRaggruppare()
    End Sub

    Private Sub GrigliaDocumentiDaRaggruppare_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaDocumentiDaRaggruppare.CellContentClick
        GrigliaDocumentiDaRaggruppare.ClearSelection()
    End Sub

    Private Sub GrigliaDocumentiDaRaggruppare_Click(sender As Object, e As System.EventArgs) Handles GrigliaDocumentiDaRaggruppare.Click
        ' Click carries no coordinates, so the current mouse position is converted to grid
        ' coordinates and hit-tested.
        Dim Colpito As DataGridView.HitTestInfo = GrigliaDocumentiDaRaggruppare.HitTest(GrigliaDocumentiDaRaggruppare.PointToClient(Control.MousePosition).X, GrigliaDocumentiDaRaggruppare.PointToClient(Control.MousePosition).Y)
        ' Only data cells count. A click on the column 7 header has a header hit type, so it
        ' removes nothing.
        If Colpito.Type = DataGridViewHitTestType.Cell AndAlso Colpito.ColumnIndex = 7 Then
            GrigliaDocumentiDaRaggruppare.Rows.RemoveAt(Colpito.RowIndex)
        End If
        GrigliaDocumentiDaRaggruppare.ClearSelection()
    End Sub

    Private Sub GrigliaDocumentiDaRaggruppare_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaDocumentiDaRaggruppare.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaDocumentiDaRaggruppare_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaDocumentiDaRaggruppare.CellMouseMove
        ' Shows a hand over the remove column so it reads as a button. CellMouseLeave puts the
        ' default cursor back.
        If e.ColumnIndex = 7 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub GrigliaDocumentiDaRaggruppare_DoubleClick(sender As Object, e As System.EventArgs) Handles GrigliaDocumentiDaRaggruppare.DoubleClick
    End Sub

    ''' <summary>
    ''' Clears the series first, so a code that is not found leaves it empty. Only the first
    ''' matching row is read.
    ''' </summary>
    Public Sub CaricaSerieTrasforma()
        Dim VerificaOggetto As New OleDbCommand
        Dim Reader As OleDbDataReader
        SerieDocumentoArrivo.Text = ""

        g_Comando = "Select Serie FROM TabellaTipiDiDocumenti WHERE codice = '" & ConvertiInStringa(CodiceDocumentoArrivo.Text) & "'"
        VerificaOggetto.CommandText = g_Comando
        VerificaOggetto.Connection = ConnessioneDB

        Reader = VerificaOggetto.ExecuteReader()
        If Reader.HasRows = True Then
            Reader.Read()
            SerieDocumentoArrivo.Text = Reader("Serie")
        End If

        Reader.Close()
    End Sub

    ''' <summary>
    ''' Unlike the series, these fields are not cleared when the code is not found, so they keep
    ''' their previous values.
    ''' </summary>
    Public Sub CaricaTipoDocumentoTrasforma()
        Dim VerificaOggetto As New OleDbCommand
        Dim Reader As OleDbDataReader
        g_Comando = "Select Documento, Gruppo FROM TabellaTipiDiDocumenti where Codice = '" & ConvertiInStringa(CodiceDocumentoArrivo.Text) & "' "

        VerificaOggetto.CommandText = g_Comando
        VerificaOggetto.Connection = ConnessioneDB


        Reader = VerificaOggetto.ExecuteReader()
        If Reader.HasRows = True Then
            Reader.Read()
            TipoDocumentoArrivo.Text = Reader("Documento")
            GruppoNumerazioneArrivo.Text = Reader("Gruppo")
        End If
        Reader.Close()
    End Sub

    ''' <summary>
    ''' Swallowing KeyDown and KeyPress keeps the series read-only to the keyboard. Only
    ''' CaricaSerieTrasforma sets it.
    ''' </summary>
    Private Sub SerieDocumentoArrivo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SerieDocumentoArrivo.KeyDown
        e.Handled = True
    End Sub

    Private Sub SerieDocumentoArrivo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SerieDocumentoArrivo.KeyPress
        e.Handled = True
    End Sub

    Private Sub CodiceDocumentoArrivo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CodiceDocumentoArrivo.SelectedIndexChanged
        ' Keeps DocArrivo on the same position as the code list.
        DocArrivo.SelectedIndex = CodiceDocumentoArrivo.SelectedIndex
        ' Type and group must load before the number is proposed, because
        ' ProponiNumeroDocumentoArrivo picks its query by the group text.
        CaricaTipoDocumentoTrasforma()
        CaricaSerieTrasforma()
        ProponiNumeroDocumentoArrivo()
    End Sub

    ''' <summary>
    ''' Proposes one more than the highest number in the year of DataDocumentoArrivo. With no group,
    ''' only the chosen code counts. With a group, numbers are shared across every code in that
    ''' group. Series is not part of either filter.
    ''' </summary>
    Public Sub ProponiNumeroDocumentoArrivo()
        Dim Verifica As New OleDbCommand
        Dim VerificaReader As OleDbDataReader


        If GruppoNumerazioneArrivo.Text = "" Then
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumentoArrivo.Text)) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoArrivo.Text) & "' order by NumeroDocumento desc"
        Else
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento  WHERE TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazioneArrivo.Text) & "' and year(datevalue(TabellaDocumenti.DataDocumento)) = " & Year(DateValue(DataDocumentoArrivo.Text)) & "  order by TabellaDocumenti.NumeroDocumento desc"
        End If
        ' Cloud archives get the query rewritten by TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Verifica.CommandText = g_Comando
        Verifica.Connection = ConnessioneDB

        VerificaReader = Verifica.ExecuteReader()
        If VerificaReader.HasRows = True Then
            VerificaReader.Read()
            ' The query is sorted descending, so the first row is the highest number. For example,
            ' 41 is read and 42 is proposed.
            NumeroDocumentoArrivo.Text = VerificaReader.Item("NumeroDocumento") + 1 'Incremento il numero documento
        Else
            NumeroDocumentoArrivo.Text = "1" 'se è il primo della serie lo setto a 1
        End If
        VerificaReader.Close()
    End Sub

    Public Function EsistenzaDocumentoDaCreareInTrasformazione() As Boolean
        Dim VerificaOggetto As New OleDbCommand
        Dim Reader As OleDbDataReader
        Dim Esistenza As Boolean = False

        ' Val takes the leading number of the text, so "12abc" searches for 12 and text with no
        ' digits searches for 0.
        g_Comando = " Select Indice FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataDocumentoArrivo.Text)) & "  and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumentoArrivo.Text) & "' and NumeroDocumento = " & Val(NumeroDocumentoArrivo.Text) & "  and SerieDocumento = '" & ConvertiInStringa(SerieDocumentoArrivo.Text) & "' "
        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)
        VerificaOggetto.CommandText = g_Comando
        VerificaOggetto.Connection = ConnessioneDB

        Reader = VerificaOggetto.ExecuteReader()
        ' A matching row is enough to decide, so no row is read. The warning is shown here, and
        ' the caller only receives True.
        If Reader.HasRows Then
            Esistenza = True
            MsgBox("Attenzione il documento " & TipoDocumentoArrivo.Text & " N° " & NumeroDocumentoArrivo.Text & " esiste già impossibile crearlo!", MsgBoxStyle.Critical)
        End If
        Reader.Close()
        Return Esistenza
    End Function
End Class
