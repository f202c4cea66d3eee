' These methods fill the shared grid Griglia with one view of the document whose index is typed in
' F_Documenti.Indice: its line items, its holder record, or its destination fields. Each one
' follows the same steps. It unbinds and clears the grid, then builds a query from that index and,
' when g_ArchivioinCloud is True, passes it through TraduciQueryPerSQL. It fills a DataSet over
' ConnessioneDB, inserts a fixed set of bound columns and binds the table's DefaultView. Because
' all of them reuse Griglia, calling one replaces whatever the previous call showed.
Imports System.Drawing.Printing
Imports ActiveReports.Document
Imports System.Data.SqlClient
Imports System.Data
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports Newtonsoft.Json
Partial Public Class F_StampaEtichetteNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the document's line items, ordered by indice, in ten fixed columns; the query returns
    ''' every field, but only the inserted columns are displayed.
    ''' </summary>
    Public Sub AggiornaGrigliaRigheDocumento()
        Dim condition As String

        ' Unbinding comes first because a DataGridView refuses RowCount and ColumnCount changes
        ' while it has a DataSource; ColumnCount = 0 then removes the columns left by the previous
        ' view.
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With auto-generation off, the Select * result does not add one column per field; only
        ' the columns inserted below appear, matched through DataPropertyName.
        Griglia.AutoGenerateColumns = False
        condition = ""

        ' Val reads the leading number of the textbox, so "12abc" gives 12 and empty or
        ' non-numeric text gives 0; only that number, never raw text, is concatenated into the
        ' SQL.
        Dim Query As String = "Select * FROM TabellaRighe where IndiceDocumento = " & Val(F_Documenti.Indice.Text) & " order by indice "

        ' The same OleDb adapter runs the query in both cases; only the query text is replaced
        ' when the cloud archive flag is set.
        If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)

        Try
            Dim ds As New DataSet

            Dim dataAdapter1 As New OleDb.OleDbDataAdapter(Query, ConnessioneDB)
            ' The table name given to Fill is the key used to fetch the table when binding below.
            dataAdapter1.Fill(ds, "TabellaRighe")

            Dim ColDataCodice As New DataGridViewTextBoxColumn
            ColDataCodice.DataPropertyName() = "Codice"
            ColDataCodice.HeaderText = "Codice"
            ColDataCodice.Name = "Codice"
            ColDataCodice.Width = 130

            Dim ColDataDescrizione As New DataGridViewTextBoxColumn
            ColDataDescrizione.DataPropertyName() = "Descrizione"
            ColDataDescrizione.HeaderText = "Descrizione"
            ColDataDescrizione.Name = "Descrizione"

            Dim ColUM As New DataGridViewTextBoxColumn
            ColUM.DataPropertyName() = "UM"
            ColUM.HeaderText = "UM"
            ColUM.Name = "UM"
            ' A Format string only changes cells whose values are numbers or dates; text values in
            ' this column are shown as stored.
            ColUM.DefaultCellStyle.Format = g_FormatoNumeri


            Dim ColPrezzoUnitario As New DataGridViewTextBoxColumn
            ColPrezzoUnitario.DataPropertyName() = "PrezzoUnitario"
            ColPrezzoUnitario.HeaderText = "PrezzoUnitario"
            ColPrezzoUnitario.Name = "PrezzoUnitario"
            ' Prices and totals are right-aligned and use the shared number format
            ' g_FormatoNumeri, so they line up with other numeric grids using that setting.
            ColPrezzoUnitario.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColPrezzoUnitario.DefaultCellStyle.Format = g_FormatoNumeri

            Dim ColPrezzoTotale As New DataGridViewTextBoxColumn
            ColPrezzoTotale.DataPropertyName() = "Totale"
            ColPrezzoTotale.HeaderText = "Totale"
            ColPrezzoTotale.Name = "Totale"
            ColPrezzoTotale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColPrezzoTotale.DefaultCellStyle.Format = g_FormatoNumeri

            Dim ColCodiceIva As New DataGridViewTextBoxColumn
            ColCodiceIva.DataPropertyName() = "CodiceIva"
            ColCodiceIva.HeaderText = "CodiceIva"
            ColCodiceIva.Name = "CodiceIva"

            Dim ColSeriale As New DataGridViewTextBoxColumn
            ColSeriale.DataPropertyName() = "Seriale"
            ColSeriale.HeaderText = "Seriale"
            ColSeriale.Name = "Seriale"

            Dim ColNumeroLotto As New DataGridViewTextBoxColumn
            ColNumeroLotto.DataPropertyName() = "NumeroLotto"
            ColNumeroLotto.HeaderText = "NumeroLotto"
            ColNumeroLotto.Name = "NumeroLotto"

            Dim ColScadenzaLotto As New DataGridViewTextBoxColumn
            ColScadenzaLotto.DataPropertyName() = "ScadenzaLotto"
            ColScadenzaLotto.HeaderText = "ScadenzaLotto"
            ColScadenzaLotto.Name = "ScadenzaLotto"

            ' Despite the variable name, this column binds to and is titled Qta.
            Dim ColNote As New DataGridViewTextBoxColumn
            ColNote.DataPropertyName() = "Qta"
            ColNote.HeaderText = "Qta"
            ColNote.Name = "Qta"

            ' Explicit insert positions fix the left-to-right order; each index must not exceed
            ' the current column count, so these calls must stay in ascending order.
            Griglia.Columns.Insert(0, ColDataCodice)
            Griglia.Columns.Insert(1, ColDataDescrizione)
            Griglia.Columns.Insert(2, ColUM)
            Griglia.Columns.Insert(3, ColPrezzoUnitario)
            Griglia.Columns.Insert(4, ColPrezzoTotale)
            Griglia.Columns.Insert(5, ColCodiceIva)
            Griglia.Columns.Insert(6, ColSeriale)
            Griglia.Columns.Insert(7, ColNumeroLotto)
            Griglia.Columns.Insert(8, ColScadenzaLotto)
            Griglia.Columns.Insert(9, ColNote)


            ' Binding the DefaultView fills the inserted columns by DataPropertyName; a column
            ' whose property name is missing from the result stays empty rather than failing.
            Griglia.DataSource = ds.Tables("TabellaRighe").DefaultView

        Catch ex As Exception
            ' Load errors are only shown to the user; the caller gets no signal, and the grid may
            ' stay without columns if Fill failed.
            MessageBox.Show(ex.Message.ToString)
        Finally

        End Try
        ' Runs after both success and failure so the grid opens with no highlighted row.
        Griglia.ClearSelection()


    End Sub
    ''' <summary>
    ''' Shows the holder fields of the document record itself, so a valid index yields at most one
    ''' row and an unknown index yields an empty grid.
    ''' </summary>
    Public Sub AggiornaGrigliaIntestatarioDocumento()
        Dim condition As String

        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False
        condition = ""

        ' Filters TabellaDocumenti on its own Indice, unlike the line query, which filters
        ' TabellaRighe on IndiceDocumento.
        Dim Query As String = "Select * FROM TabellaDocumenti where Indice = " & Val(F_Documenti.Indice.Text)

        If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)

        Try
            Dim ds As New DataSet

            Dim dataAdapter1 As New OleDb.OleDbDataAdapter(Query, ConnessioneDB)
            dataAdapter1.Fill(ds, "TabellaDocumenti")

            Dim ColDataCodice As New DataGridViewTextBoxColumn
            ColDataCodice.DataPropertyName() = "CodiceAnagrafica"
            ColDataCodice.HeaderText = "CodiceAnagrafica"
            ColDataCodice.Name = "CodiceAnagrafica"

            Dim ColDataDescrizione As New DataGridViewTextBoxColumn
            ColDataDescrizione.DataPropertyName() = "RagioneSociale"
            ColDataDescrizione.HeaderText = "RagioneSociale"
            ColDataDescrizione.Name = "RagioneSociale"

            ' The variable names are carried over from the line-item grid; the column actually
            ' bound here is Cognome, and the ones below bind Nome, Indirizzo, Cap, Comune,
            ' Provincia and Altro.
            Dim ColUM As New DataGridViewTextBoxColumn
            ColUM.DataPropertyName() = "Cognome"
            ColUM.HeaderText = "Cognome"
            ColUM.Name = "Cognome"


            Dim ColPrezzoUnitario As New DataGridViewTextBoxColumn
            ColPrezzoUnitario.DataPropertyName() = "Nome"
            ColPrezzoUnitario.HeaderText = "Nome"
            ColPrezzoUnitario.Name = "Nome"

            Dim ColPrezzoTotale As New DataGridViewTextBoxColumn
            ColPrezzoTotale.DataPropertyName() = "Indirizzo"
            ColPrezzoTotale.HeaderText = "Indirizzo"
            ColPrezzoTotale.Name = "Indirizzo"

            Dim ColCodiceIva As New DataGridViewTextBoxColumn
            ColCodiceIva.DataPropertyName() = "Cap"
            ColCodiceIva.HeaderText = "Cap"
            ColCodiceIva.Name = "Cap"

            Dim ColSeriale As New DataGridViewTextBoxColumn
            ColSeriale.DataPropertyName() = "Comune"
            ColSeriale.HeaderText = "Comune"
            ColSeriale.Name = "Comune"

            Dim ColNumeroLotto As New DataGridViewTextBoxColumn
            ' Only the header is shortened to "Pr"; the column Name stays Provincia, so lookups by
            ' column name use the full word.
            ColNumeroLotto.DataPropertyName() = "Provincia"
            ColNumeroLotto.HeaderText = "Pr"
            ColNumeroLotto.Name = "Provincia"

            Dim ColScadenzaLotto As New DataGridViewTextBoxColumn
            ColScadenzaLotto.DataPropertyName() = "Altro"
            ColScadenzaLotto.HeaderText = "Altro"
            ColScadenzaLotto.Name = "Altro"

            Griglia.Columns.Insert(0, ColDataCodice)
            Griglia.Columns.Insert(1, ColDataDescrizione)
            Griglia.Columns.Insert(2, ColUM)
            Griglia.Columns.Insert(3, ColPrezzoUnitario)
            Griglia.Columns.Insert(4, ColPrezzoTotale)
            Griglia.Columns.Insert(5, ColCodiceIva)
            Griglia.Columns.Insert(6, ColSeriale)
            Griglia.Columns.Insert(7, ColNumeroLotto)
            Griglia.Columns.Insert(8, ColScadenzaLotto)


            ' Binds the same way as the line grid, against the table name given to Fill above.
            Griglia.DataSource = ds.Tables("TabellaDocumenti").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally

        End Try
        Griglia.ClearSelection()


    End Sub

    ''' <summary>
    ''' Reads the same single document record as the holder view but shows its delivery destination
    ''' fields instead.
    ''' </summary>
    Public Sub AggiornaGrigliaDestinazioneDocumento()
        Dim condition As String

        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False
        condition = ""

        ' The query is identical to the holder view's; only the columns chosen below differ.
        Dim Query As String = "Select * FROM TabellaDocumenti where Indice = " & Val(F_Documenti.Indice.Text)

        If g_ArchivioinCloud = True Then Query = TraduciQueryPerSQL(Query)

        Try
            Dim ds As New DataSet

            Dim dataAdapter1 As New OleDb.OleDbDataAdapter(Query, ConnessioneDB)
            dataAdapter1.Fill(ds, "TabellaDocumenti")

            Dim ColRagioneSocialeDestinazione As New DataGridViewTextBoxColumn
            ColRagioneSocialeDestinazione.DataPropertyName() = "RagioneSocialeDestinazione"
            ColRagioneSocialeDestinazione.HeaderText = "RagioneSocialeDestinazione"
            ColRagioneSocialeDestinazione.Name = "RagioneSocialeDestinazione"

            Dim ColIndirizzoDestinazione As New DataGridViewTextBoxColumn
            ColIndirizzoDestinazione.DataPropertyName() = "IndirizzoDestinazione"
            ColIndirizzoDestinazione.HeaderText = "IndirizzoDestinazione"
            ColIndirizzoDestinazione.Name = "IndirizzoDestinazione"

            Dim ColCapDestinazione As New DataGridViewTextBoxColumn
            ColCapDestinazione.DataPropertyName() = "CapDestinazione"
            ColCapDestinazione.HeaderText = "CapDestinazione"
            ColCapDestinazione.Name = "CapDestinazione"

            Dim ColComuneDestinazione As New DataGridViewTextBoxColumn
            ColComuneDestinazione.DataPropertyName() = "ComuneDestinazione"
            ColComuneDestinazione.HeaderText = "ComuneDestinazione"
            ColComuneDestinazione.Name = "ComuneDestinazione"

            Dim ColProvinciaDestinazione As New DataGridViewTextBoxColumn
            ColProvinciaDestinazione.DataPropertyName() = "ProvinciaDestinazione"
            ColProvinciaDestinazione.HeaderText = "ProvinciaDestinazione"
            ColProvinciaDestinazione.Name = "ProvinciaDestinazione"

            Dim ColStatoDestinazione As New DataGridViewTextBoxColumn
            ColStatoDestinazione.DataPropertyName() = "StatoDestinazione"
            ColStatoDestinazione.HeaderText = "StatoDestinazione"
            ColStatoDestinazione.Name = "StatoDestinazione"

            Dim ColTelefonoDestinazione As New DataGridViewTextBoxColumn
            ColTelefonoDestinazione.DataPropertyName() = "TelefonoDestinazione"
            ColTelefonoDestinazione.HeaderText = "TelefonoDestinazione"
            ColTelefonoDestinazione.Name = "TelefonoDestinazione"

            Dim ColNoteDestinazione As New DataGridViewTextBoxColumn
            ColNoteDestinazione.DataPropertyName() = "NoteDestinazione"
            ColNoteDestinazione.HeaderText = "NoteDestinazione"
            ColNoteDestinazione.Name = "NoteDestinazione"

            ' Eight destination columns, inserted at ascending positions for the same reason as in
            ' the line-item grid.
            Griglia.Columns.Insert(0, ColRagioneSocialeDestinazione)
            Griglia.Columns.Insert(1, ColIndirizzoDestinazione)
            Griglia.Columns.Insert(2, ColCapDestinazione)
            Griglia.Columns.Insert(3, ColComuneDestinazione)
            Griglia.Columns.Insert(4, ColProvinciaDestinazione)
            Griglia.Columns.Insert(5, ColStatoDestinazione)
            Griglia.Columns.Insert(6, ColTelefonoDestinazione)
            Griglia.Columns.Insert(7, ColNoteDestinazione)


            ' Destination fields that are empty in the record show as blank cells in this
            ' single-row view.
            Griglia.DataSource = ds.Tables("TabellaDocumenti").DefaultView

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally

        End Try
        ' Clears the selection here too, whether or not the load succeeded.
        Griglia.ClearSelection()


    End Sub

End Class
