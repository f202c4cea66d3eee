' Maintains the warehouse table of the open company through one form: a grid bound to
' TabellaMagazzini shows the records and a set of text boxes edits the one picked. AggiornaGriglia
' rebuilds the grid with eighteen columns at fixed positions, and the click, save and delete code
' reads cells by those positions. Picking a row copies it into the boxes and into IndiceSelezione;
' an empty or zero IndiceSelezione means a new record, and any other value means an update of that
' Indice. Saving a new warehouse also writes one association row per non-kit article into
' TabellaMagazziniAssociataArticoli, and deleting removes those rows by warehouse code. Each
' completed save or delete ends by rebuilding the grid and clearing the boxes.
Option Explicit On
Imports System.IO
Imports System.Data
Imports System.Data.OleDb


Public Class F_TabellaMagazzini

    ''' <summary>
    ''' Set after a row is deleted through the image column, so the next Click only clears the
    ''' selection; Griglia_MouseDown and any Click that gets past that check put it back to False.
    ''' </summary>
    Dim NoGrigliaClick As Boolean

    ''' <summary>
    ''' CaricaParametri runs first; the preview form is then closed under On Error Resume Next, so
    ''' an error there does not stop this form from closing.
    ''' </summary>
    Private Sub F_TabellaMagazzini_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        CaricaParametri()
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Sets the title and the grid font, builds the grid, then puts the focus on Codice.
    ''' </summary>
    Private Sub F_TabellaMagazzini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If

        ' The title names the company: the Access file name without its extension, or the local
        ' SQL Server database name; other database types leave the title without one.
        Me.Text = "Sollerix    -    Tabella Magazzini"
        Select Case g_TipoDatabaseUtilizzato
            Case Is = "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case Is = "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case Else
                'Inserire eventuali commenti aggiuntivi
        End Select

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        AggiornaGriglia()
        Codice.Focus()

    End Sub
    ''' <summary>
    ''' Resets the form to a blank new record: IndiceSelezione is emptied, which turns the save
    ''' button back to Inserisci through its TextChanged handler, Codice gets the next code and
    ''' Attivo is checked. Errors are skipped line by line, so a failing query leaves Codice as it
    ''' was while the other boxes still clear.
    ''' </summary>
    Sub PulisciCampi()

        On Error Resume Next

        IndiceSelezione.Text = ""
        Codice.Text = CalcolaNuovoCodiceMagazzino()
        Descrizione.Text = ""
        Denominazione.Text = ""
        Indirizzo.Text = ""
        Cap.Text = ""
        Comune.Text = ""
        Provincia.Text = ""
        Referente.Text = ""
        Telefono.Text = ""
        Note.Text = ""
        Nazione.Text = ""
        Riga1.Text = ""
        Riga2.Text = ""
        Riga3.Text = ""
        Attivo.Checked = True

        Griglia.ClearSelection()
        Descrizione.Focus()

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Fills the unbound column 17 of every row: the code in column 1 goes to
    ''' CreatiDocumentiConCodiceMagazzino, and ConvertiTrueFalse turns its answer into the value
    ''' that Griglia_Click and CancellaTutto_Click compare with 1 to spot a warehouse already used
    ''' in documents. It needs the DataSource already set, since it reads the bound codes.
    ''' </summary>
    Sub CaricaColonnaCreatiDOC()
        Dim CiclaRighe As Integer

        For CiclaRighe = 0 To Griglia.RowCount - 1
            Griglia.Rows(CiclaRighe).Cells(17).Value = ConvertiTrueFalse(CreatiDocumentiConCodiceMagazzino(ConvertiInStringa(CStr(Griglia.Rows(CiclaRighe).Cells(1).FormattedValue))))
        Next

        Griglia.ClearSelection()

    End Sub
    ''' <summary>
    ''' Proposes the next warehouse code: takes the first Codice of the records with Indice above
    ''' zero in descending order, adds one to its numeric value and pads it to two digits. A top
    ''' code "07" gives Val 7, plus 1, formatted "08"; a top code "99" gives "100". With no such
    ''' record the result stays empty.
    ''' </summary>
    Function CalcolaNuovoCodiceMagazzino() As String

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader

        CalcolaNuovoCodiceMagazzino = ""

        g_Comando = "Select Codice FROM TabellaMagazzini where indice > 0 ORDER BY Codice DESC"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            Lettore.Read()
            CalcolaNuovoCodiceMagazzino = Format(Val(Lettore("Codice")) + 1, "00")
        End If

        Lettore.Close()

    End Function
    ''' <summary>
    ''' Rebuilds the grid from scratch on each call: drops the old binding and columns, reads the
    ''' whole table into a DataSet, inserts eighteen columns at fixed indices, binds them by
    ''' DataPropertyName, then hides all but code, description, Attivo and the delete image. The
    ''' grid stays hidden while this runs and is shown at the end.
    ''' </summary>
    Sub AggiornaGriglia()

        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        ' With AutoGenerateColumns off, only the columns inserted below appear, whatever other
        ' fields the table returns.
        Griglia.AutoGenerateColumns = False

        Dim Cerca As String
        Dim Conta As Integer
        Dim ColonnaCodice As DataGridViewTextBoxColumn
        Dim ColonnaImmagine As DataGridViewImageColumn
        Dim ColonnaDescrizione As DataGridViewTextBoxColumn
        Dim ColonnaDenominazione As DataGridViewTextBoxColumn
        Dim ColonnaIndirizzo As DataGridViewTextBoxColumn
        Dim ColonnaIndice As DataGridViewTextBoxColumn
        Dim ColonnaAttivo As DataGridViewCheckBoxColumn
        Dim ColonnaCap As DataGridViewTextBoxColumn
        Dim ColonnaComune As DataGridViewTextBoxColumn
        Dim ColonnaProvincia As DataGridViewTextBoxColumn
        Dim ColonnaReferente As DataGridViewTextBoxColumn
        Dim ColonnaNote As DataGridViewTextBoxColumn
        Dim ColonnaTelefono As DataGridViewTextBoxColumn
        Dim ColonnaNazione As DataGridViewTextBoxColumn
        Dim ColonnaRiga1 As DataGridViewTextBoxColumn
        Dim ColonnaRiga2 As DataGridViewTextBoxColumn
        Dim ColonnaRiga3 As DataGridViewTextBoxColumn

        Dim ColonnaCreatiDOC As DataGridViewCheckBoxColumn

        Cerca = "Select * From TabellaMagazzini ORDER BY Codice "

        Try

            Dim Riempi As New DataSet
            Dim Recupero As OleDb.OleDbDataAdapter

            Recupero = New OleDb.OleDbDataAdapter(Cerca, ConnessioneDB)
            Recupero.Fill(Riempi, "TabellaMagazzini")

            ' Indice magazzino
            ColonnaIndice = New DataGridViewTextBoxColumn
            ColonnaIndice.DataPropertyName = ("Indice")
            ColonnaIndice.HeaderText = ("Indice")
            ColonnaIndice.Name = ("Indice")

            ' Codice del magazzino
            Conta = 1
            ' Conta adds one pixel to widths copied from the matching edit controls, so each
            ' visible grid column is sized from its box.
            ColonnaCodice = New DataGridViewTextBoxColumn
            ColonnaCodice.DataPropertyName = ("Codice")
            ColonnaCodice.HeaderText = ("Codice")
            ColonnaCodice.Name = ("Codice")
            ColonnaCodice.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColonnaCodice.Width = Codice.Width + Conta

            ' Descrizione del magazzino
            ColonnaDescrizione = New DataGridViewTextBoxColumn
            ColonnaDescrizione.DataPropertyName = ("Descrizione")
            ColonnaDescrizione.HeaderText = ("Descrizione")
            ColonnaDescrizione.Name = ("Descrizione")
            ColonnaDescrizione.Width = Descrizione.Width + Conta

            ColonnaDenominazione = New DataGridViewTextBoxColumn
            ColonnaDenominazione.DataPropertyName = ("Denominazione")
            ColonnaDenominazione.HeaderText = ("Denominazione")
            ColonnaDenominazione.Name = ("Denominazione")
            ColonnaDenominazione.Width = ColonnaDenominazione.MinimumWidth ' Mono refuses a width under MinimumWidth; .NET clamps 0 to it.

            ColonnaIndirizzo = New DataGridViewTextBoxColumn
            ColonnaIndirizzo.DataPropertyName = ("Indirizzo")
            ColonnaIndirizzo.HeaderText = ("Indirizzo")
            ColonnaIndirizzo.Name = ("Indirizzo")
            ColonnaIndirizzo.Width = ColonnaIndirizzo.MinimumWidth

            ColonnaCap = New DataGridViewTextBoxColumn
            ColonnaCap.DataPropertyName = ("Cap")
            ColonnaCap.HeaderText = ("Cap")
            ColonnaCap.Name = ("Cap")
            ColonnaCap.Width = ColonnaCap.MinimumWidth

            ColonnaComune = New DataGridViewTextBoxColumn
            ColonnaComune.DataPropertyName = ("Comune")
            ColonnaComune.HeaderText = ("Comune")
            ColonnaComune.Name = ("Comune")
            ColonnaComune.Width = ColonnaComune.MinimumWidth

            ColonnaProvincia = New DataGridViewTextBoxColumn
            ColonnaProvincia.DataPropertyName = ("Provincia")
            ColonnaProvincia.HeaderText = ("Provincia")
            ColonnaProvincia.Name = ("Provincia")
            ColonnaProvincia.Width = ColonnaProvincia.MinimumWidth

            ColonnaReferente = New DataGridViewTextBoxColumn
            ColonnaReferente.DataPropertyName = ("Referente")
            ColonnaReferente.HeaderText = ("Referente")
            ColonnaReferente.Name = ("Referente")
            ColonnaReferente.Width = ColonnaReferente.MinimumWidth

            ColonnaTelefono = New DataGridViewTextBoxColumn
            ColonnaTelefono.DataPropertyName = ("Telefono")
            ColonnaTelefono.HeaderText = ("Telefono")
            ColonnaTelefono.Name = ("Telefono")
            ColonnaTelefono.Width = ColonnaTelefono.MinimumWidth

            ColonnaNote = New DataGridViewTextBoxColumn
            ColonnaNote.DataPropertyName = ("Note")
            ColonnaNote.HeaderText = ("Note")
            ColonnaNote.Name = ("Note")
            ColonnaNote.Width = ColonnaNote.MinimumWidth

            ColonnaAttivo = New DataGridViewCheckBoxColumn
            ColonnaAttivo.DataPropertyName = ("Attivo")
            ColonnaAttivo.HeaderText = ("Attivo")
            ColonnaAttivo.Name = ("Attivo")
            ColonnaAttivo.DefaultCellStyle.BackColor = Color.LightYellow
            ColonnaAttivo.Width = Attivo.Width + Conta + 3

            ' Column 12 shows the button image on every row and acts as the delete column:
            ' Griglia_CellMouseMove gives it a hand cursor and a Click with it as current cell
            ' calls Cancella. It is the only Fill column, so it takes the width left over.
            ColonnaImmagine = New DataGridViewImageColumn
            ColonnaImmagine.Image = PulsantePerImmagine.Image
            ColonnaImmagine.DataPropertyName = ("")
            ColonnaImmagine.HeaderText = ("")
            ColonnaImmagine.Name = ("")
            ColonnaImmagine.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColonnaImmagine.Width = CancellaTutto.Width + Conta
            ColonnaImmagine.MinimumWidth = ColonnaImmagine.Width ' Mono takes the hidden columns' widths too from the space of a Fill column.
            ColonnaImmagine.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' Nazione
            ColonnaNazione = New DataGridViewTextBoxColumn
            ColonnaNazione.DataPropertyName = ("Nazione")
            ColonnaNazione.HeaderText = ("Nazione")
            ColonnaNazione.Name = ("Nazione")
            ColonnaNazione.Width = ColonnaNazione.MinimumWidth

            ColonnaRiga1 = New DataGridViewTextBoxColumn
            ColonnaRiga1.DataPropertyName = ("Riga1")
            ColonnaRiga1.HeaderText = ("Riga1")
            ColonnaRiga1.Name = ("Riga1")
            ColonnaRiga1.Width = ColonnaRiga1.MinimumWidth

            ColonnaRiga2 = New DataGridViewTextBoxColumn
            ColonnaRiga2.DataPropertyName = ("Riga2")
            ColonnaRiga2.HeaderText = ("Riga2")
            ColonnaRiga2.Name = ("Riga2")
            ColonnaRiga2.Width = ColonnaRiga2.MinimumWidth

            ColonnaRiga3 = New DataGridViewTextBoxColumn
            ColonnaRiga3.DataPropertyName = ("Riga3")
            ColonnaRiga3.HeaderText = ("Riga3")
            ColonnaRiga3.Name = ("Riga3")
            ColonnaRiga3.Width = ColonnaRiga3.MinimumWidth


            ' Documenti creati con il magazzino
            ColonnaCreatiDOC = New DataGridViewCheckBoxColumn

            ' Column 17 has no DataPropertyName, so binding leaves it empty;
            ' CaricaColonnaCreatiDOC fills it row by row afterwards.
            ColonnaCreatiDOC.HeaderText = ("Creati DOC")
            ColonnaCreatiDOC.Width = 60

            ' Inserisce le colonne proprie per questo tipo di Grid
            Griglia.Columns.Insert(0, ColonnaIndice)
            ' The insertion order fixes the indices used everywhere else in the form: 0 Indice, 1
            ' Codice, 2 Descrizione, 11 Attivo, 12 delete image, 13 to 16 Nazione and Riga1 to
            ' Riga3, 17 the documents flag. Moving a column means changing every Cells(n) and
            ' Columns(n) here.
            Griglia.Columns.Insert(1, ColonnaCodice)
            Griglia.Columns.Insert(2, ColonnaDescrizione)
            Griglia.Columns.Insert(3, ColonnaDenominazione)
            Griglia.Columns.Insert(4, ColonnaIndirizzo)
            Griglia.Columns.Insert(5, ColonnaCap)
            Griglia.Columns.Insert(6, ColonnaComune)
            Griglia.Columns.Insert(7, ColonnaProvincia)
            Griglia.Columns.Insert(8, ColonnaReferente)
            Griglia.Columns.Insert(9, ColonnaTelefono)
            Griglia.Columns.Insert(10, ColonnaNote)
            Griglia.Columns.Insert(11, ColonnaAttivo)
            Griglia.Columns.Insert(12, ColonnaImmagine)
            Griglia.Columns.Insert(13, ColonnaNazione)
            Griglia.Columns.Insert(14, ColonnaRiga1)
            Griglia.Columns.Insert(15, ColonnaRiga2)
            Griglia.Columns.Insert(16, ColonnaRiga3)

            Griglia.Columns.Insert(17, ColonnaCreatiDOC)
            ' ----------------------------------------------------------

            Griglia.DataSource = Riempi.Tables("TabellaMagazzini").DefaultView

        Catch ex As System.Exception
            ' On a load error the message is shown and the grid made visible, but the method
            ' leaves before hiding columns, setting sort modes or filling column 17.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        Finally
            'Inserire eventuali commenti aggiuntivi
        End Try

        ' Hidden columns still carry their values, which Griglia_Click copies into the edit boxes.
        Griglia.Columns(0).Visible = False
        Griglia.Columns(3).Visible = False
        Griglia.Columns(4).Visible = False
        Griglia.Columns(5).Visible = False
        Griglia.Columns(6).Visible = False
        Griglia.Columns(7).Visible = False
        Griglia.Columns(8).Visible = False
        Griglia.Columns(9).Visible = False
        Griglia.Columns(10).Visible = False
        Griglia.Columns(13).Visible = False
        Griglia.Columns(14).Visible = False
        Griglia.Columns(15).Visible = False
        Griglia.Columns(16).Visible = False
        Griglia.Columns(17).Visible = False

        Dim CiclaColonne As Integer
        ' Sorting is off on every column, so the rows keep the ORDER BY Codice of the query.
        For CiclaColonne = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(CiclaColonne).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Griglia.Item(1, 0).Style.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.Item(2, 0).Style.Font = New Font("Arial", 9, FontStyle.Bold)

        ' CaricaColonnaCreatiDOC makes one call per row, so it runs under a wait cursor.
        Me.Cursor = Cursors.WaitCursor
        CaricaColonnaCreatiDOC()
        Me.Cursor = Cursors.Default

        Griglia.Visible = True
        Griglia.ClearSelection()

    End Sub
    ''' <summary>
    ''' Copies the current row into the edit boxes, then handles the delete column. It leaves early
    ''' when nothing is selected or the grid has no columns yet, as during AggiornaGriglia, and
    ''' right after a delete it only clears the selection. A row whose column 17 equals 1 locks the
    ''' Attivo box and returns before the delete check; otherwise a click landing in column 12 runs
    ''' Cancella while the boxes still hold that row.
    ''' </summary>
    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click
        ' Under On Error Resume Next a failing assignment is skipped and the handler goes on with
        ' the next line.
        On Error Resume Next
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then
            Exit Sub
        End If
        If NoGrigliaClick = True Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        ' Values come from CurrentRow, not from SelectedRows, so the row holding the current cell
        ' is the one loaded.
        IndiceSelezione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        Codice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue
        Descrizione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).FormattedValue
        Denominazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).FormattedValue
        Indirizzo.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(4).FormattedValue
        Cap.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue
        Comune.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(6).FormattedValue
        Provincia.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).FormattedValue
        Referente.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(8).FormattedValue
        Telefono.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(9).FormattedValue
        Note.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(10).FormattedValue
        ' Attivo takes the cell's raw Value rather than its FormattedValue, converted to Boolean
        ' by the assignment.
        Attivo.Checked = (Griglia.Rows(Griglia.CurrentRow.Index).Cells(11).Value)
        Nazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(13).FormattedValue
        Riga1.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(14).FormattedValue
        Riga2.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(15).FormattedValue
        Riga3.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(16).FormattedValue
        NoGrigliaClick = False

        If Griglia.Rows(Griglia.CurrentRow.Index).Cells(17).Value = 1 Then
            Attivo.Enabled = False
            Exit Sub
        Else
            Attivo.Enabled = True
        End If

        ' CurrentCellAddress.X is the column index of the current cell. NoGrigliaClick is raised
        ' after Cancella, so a following Click without a new mouse press only clears the
        ' selection.
        If Griglia.CurrentCellAddress.X = 12 Then
            Cancella()
            NoGrigliaClick = True
        End If
        On Error GoTo 0

    End Sub
    Private Sub Griglia_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The hand cursor appears only over column 12, the delete image; Griglia_CellMouseLeave
    ''' restores the default when the pointer leaves a cell.
    ''' </summary>
    Private Sub Griglia_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        If e.ColumnIndex = 12 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' A new mouse press re-enables Griglia_Click after a delete has set NoGrigliaClick.
    ''' </summary>
    Private Sub Griglia_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Griglia.MouseDown
        NoGrigliaClick = False
    End Sub
    ''' <summary>
    ''' Esc, character 27, in the grid clears the edit boxes and the selection.
    ''' </summary>
    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim tasto As Short
        tasto = Asc(e.KeyChar)
        If tasto = 27 Then : PulisciCampi()
        End If
    End Sub
    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged
        ' Mono moves the selection while a mouse press is still making a cell current: the Click that
        ' follows does the work, so a delete does not rebuild the grid under the press.
        If Control.MouseButtons <> MouseButtons.None Then Exit Sub
        ' A selection change with no mouse button down loads the row through Griglia_Click, whose
        ' arguments are not read; an empty selection clears the form instead.
        If Griglia.SelectedRows.Count > 0 Then
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampi()
        End If
    End Sub
    ''' <summary>
    ''' Enter is swallowed so it does not move the current cell to the next row; Delete runs
    ''' Cancella on the warehouse loaded in the edit boxes.
    ''' </summary>
    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        If e.KeyCode = Keys.Enter Then : e.SuppressKeyPress = True
        End If
        If e.KeyCode = Keys.Delete Then : Cancella()
        End If
    End Sub
    ''' <summary>
    ''' Clicking a header only clears the form, since the columns are not sortable.
    ''' </summary>
    Private Sub Griglia_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.ColumnHeaderMouseClick
        PulisciCampi()
    End Sub
    ''' <summary>
    ''' Enter moves to Descrizione and Esc clears the form. Keys.Enter equals character code 13, so
    ''' setting e.Handled for it keeps the key from reaching the text box.
    ''' </summary>
    Private Sub Codice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Codice.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Descrizione.Focus()
        End If
        If tasto = 27 Then : PulisciCampi()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Descrizione saves at once through Inserisci_Click, so a new warehouse needs only a
    ''' code and a description; Esc clears the form.
    ''' </summary>
    Private Sub Descrizione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Descrizione.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Inserisci_Click("", AcceptButton)
        End If
        If tasto = 27 Then : PulisciCampi()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Saves the edit boxes: checks the inputs, rejects duplicate codes and descriptions, then
    ''' UPDATEs the record whose Indice is in IndiceSelezione or INSERTs a new one. A new warehouse
    ''' is then linked to the articles before the grid is rebuilt and the form cleared. Values go
    ''' through ConvertiInStringa and are concatenated into the SQL text.
    ''' </summary>
    Private Sub Inserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inserisci.Click

        Dim Comando As New OleDb.OleDbCommand
        Dim SoloModifica As Boolean
        Dim Lettore As OleDb.OleDbDataReader

        If Codice.Text = "" Then
            MsgBox("Attenzione, inserire il codice!", MsgBoxStyle.Critical)
            Codice.Focus()
            Exit Sub
        End If
        If Descrizione.Text = "" Then
            MsgBox("Attenzione inserire una descrizione!", MsgBoxStyle.Critical)
            Descrizione.Focus()
            Exit Sub
        End If
        ' TUTTI is refused in any letter case, since the upper-cased text is compared.
        If UCase(Descrizione.Text) = "TUTTI" Then
            MsgBox("Nome non valido!", MsgBoxStyle.Critical)
            Descrizione.Focus()
            Exit Sub
        End If
        ' Warehouse 01 must stay active; the check compares the exact text "01".
        If Codice.Text = "01" And Attivo.Checked = False Then
            MsgBox("Attenzione non è possibile disattivare il Magazzino '01'!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' RowCount limits only new warehouses. With 99 rows, edits of a selected warehouse are
        ' still allowed.
        If Griglia.RowCount >= 99 And Val(IndiceSelezione.Text) = 0 Then
            MsgBox("Attenzione non è possibile inserire più di 99 Magazzini!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' An empty Denominazione takes the description here, so the Trim checks in both SQL
        ' branches below only switch to Descrizione when Denominazione holds just spaces.
        If Denominazione.Text = "" Then : Denominazione.Text = Descrizione.Text
        End If

        ' Verifica se ci sono codici uguali
        If EsistenzaCodice(CInt(Val(IndiceSelezione.Text)), Codice.Text) = True Then
            ' Both checks get the current Indice, so the record being edited is not counted as its
            ' own duplicate; each check shows its own message, so here the save just stops.
            Exit Sub
        End If

        ' Verifica se ci sono descrizioni uguali
        If EsistenzaDescrizione(CInt(Val(IndiceSelezione.Text)), Descrizione.Text) = True Then
            Exit Sub
        End If

        ' Verifica se il record esiste già
        g_Comando = "Select Indice FROM TabellaMagazzini where indice = " & Val(IndiceSelezione.Text) & " "
        ' With no selection Val gives 0, so the query asks for Indice 0; when no row matches, the
        ' INSERT branch runs.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        ' An existing record is changed only after the user confirms; the reader is closed before
        ' leaving so the connection is not left holding it.
        If Lettore.HasRows = True Then
            If MsgBox("Attenzione modificare il Magazzino selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Lettore.Close()
                Exit Sub
            End If
            SoloModifica = True

            g_Comando = "UPDATE TabellaMagazzini SET "
            g_Comando = g_Comando & "Codice = '" & ConvertiInStringa(Codice.Text) & "', "
            g_Comando = g_Comando & "Descrizione = '" & ConvertiInStringa(Descrizione.Text) & "', "

            If Trim(Denominazione.Text) = "" Then
                g_Comando = g_Comando & "Denominazione = '" & ConvertiInStringa(Descrizione.Text) & "', "
            Else
                g_Comando = g_Comando & "Denominazione = '" & ConvertiInStringa(Denominazione.Text) & "', "
            End If

            g_Comando = g_Comando & "Indirizzo = '" & ConvertiInStringa(Indirizzo.Text) & "', "
            g_Comando = g_Comando & "Cap = '" & ConvertiInStringa(Cap.Text) & "', "
            g_Comando = g_Comando & "Comune = '" & ConvertiInStringa(Comune.Text) & "', "
            g_Comando = g_Comando & "Provincia = '" & ConvertiInStringa(Provincia.Text) & "', "
            g_Comando = g_Comando & "Referente = '" & ConvertiInStringa(Referente.Text) & "', "
            g_Comando = g_Comando & "Telefono = '" & ConvertiInStringa(Telefono.Text) & "', "
            g_Comando = g_Comando & "[Note] = '" & ConvertiInStringa(Note.Text) & "', "
            ' GetHashCode on the CheckState enum gives its underlying number, so the field gets 1
            ' for Checked and 0 for Unchecked.
            g_Comando = g_Comando & "Attivo = " & Attivo.CheckState.GetHashCode() & ", "
            g_Comando = g_Comando & "Nazione = '" & ConvertiInStringa(Nazione.Text) & "', "
            g_Comando = g_Comando & "Riga1 = '" & ConvertiInStringa(Riga1.Text) & "', "
            g_Comando = g_Comando & "Riga2 = '" & ConvertiInStringa(Riga2.Text) & "', "
            g_Comando = g_Comando & "Riga3 = '" & ConvertiInStringa(Riga3.Text) & "' "
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceSelezione.Text) & " "
            ' The log entry is written here, while the statement is still being built; it is
            ' executed further down.
            If g_DisabilitaLogOperazioni = False Then : ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica magazzino (" & Codice.Text & " - " & Descrizione.Text & ")", False)
            End If
        Else
            ' Indice is not in the column list, so its value comes from the database.
            g_Comando = "INSERT INTO TabellaMagazzini (Codice, Descrizione, Denominazione, Indirizzo, Cap, Comune, Provincia, Referente, Telefono, [Note], Attivo, Nazione, Riga1, Riga2, Riga3) "
            g_Comando = g_Comando & ""
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(Codice.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Descrizione.Text) & "',"

            If Trim(Denominazione.Text) = "" Then
                g_Comando = g_Comando & "'" & ConvertiInStringa(Descrizione.Text) & "', "
            Else
                g_Comando = g_Comando & "'" & ConvertiInStringa(Denominazione.Text) & "', "
            End If

            g_Comando = g_Comando & "'" & ConvertiInStringa(Indirizzo.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Cap.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Comune.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Provincia.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Referente.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Telefono.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(Note.Text) & "',"
            g_Comando = g_Comando & "" & Attivo.CheckState.GetHashCode() & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(Nazione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Riga1.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Riga2.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Riga3.Text) & "' "
            g_Comando = g_Comando & ")"
            If g_DisabilitaLogOperazioni = False Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione magazzino (" & Codice.Text & " - " & Descrizione.Text & ")", False)
            End If
        End If

        ' The reader must be closed before the same connection runs the UPDATE or INSERT, because
        ' an open data reader keeps the connection busy.
        Lettore.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' Only a new warehouse gets its article links; an edit, even one that changes the code,
        ' leaves TabellaMagazziniAssociataArticoli as it is.
        If SoloModifica = False Then

            Me.Cursor = Cursors.WaitCursor

            ' GroupBox4 and Chiudi stay disabled during the loop, and Codice.Text must still hold
            ' the new code because every association row reads it.
            BloccaSblocca("Blocca")
            AssociaNuovoMagazziniAdArticoli()
            BloccaSblocca("Sblocca")

            Me.Cursor = Cursors.Default

        End If

        ' PulisciCampi queries the table again, so the code it proposes already counts the record
        ' just saved.
        AggiornaGriglia()
        PulisciCampi()
        Descrizione.Focus()

    End Sub
    ''' <summary>
    ''' Disables GroupBox4 and the Chiudi button for "Blocca"; any other value enables both.
    ''' </summary>
    Sub BloccaSblocca(ByVal CosaFare As String)
        If CosaFare = "Blocca" Then
            GroupBox4.Enabled = False
            Chiudi.Enabled = False
        Else
            GroupBox4.Enabled = True
            Chiudi.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Links the warehouse in Codice.Text to every article whose Tipologia is not
    ''' ArticoloCompostoKit, one row each, with Attivo copied from the article's InTuttiIMagazzini.
    ''' A local archive runs each INSERT at once; a cloud archive joins them with semicolons, passes
    ''' the batch through TraduciQueryPerSQL and runs it every 100 rows, plus once for the
    ''' remainder. A count query first sizes the progress bar.
    ''' </summary>
    Sub AssociaNuovoMagazziniAdArticoli()

        Dim Art As New OleDb.OleDbCommand
        Dim Mag As New OleDb.OleDbCommand
        Dim Agg As New OleDb.OleDbCommand
        Dim Ini As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim Lettore2 As OleDb.OleDbDataReader
        Dim TotaleMagazzini As Integer
        Dim TotaleArticoli As Integer
        Dim CiclaMagazzini As Integer
        Dim Comando2 As String
        Dim ContaTotale As Integer
        Dim ContaParziale As Integer

        TotaleMagazzini = Griglia.RowCount
        Comando2 = ""
        ContaTotale = 0
        ContaParziale = 0

        ' In cloud mode Semaforo is set to "Rosso" here and back to "Verde" after the loop.
        If g_ArchivioinCloud = True Then : Semaforo("Rosso")
        End If

        g_Comando = "Select count(*) as TotaleArticoli from TabellaArticoli where Tipologia <> 'ArticoloCompostoKit' "
        Art.CommandText = g_Comando
        Art.Connection = ConnessioneDB
        Lettore2 = Art.ExecuteReader

        If Lettore2.HasRows = True Then
            Lettore2.Read()

            ' A null count is taken as zero articles.
            If IsDBNull(Lettore2("TotaleArticoli")) = False Then
                TotaleArticoli = Lettore2("TotaleArticoli")
            Else
                TotaleArticoli = 0
            End If

        Else
            TotaleArticoli = 0
        End If

        Lettore2.Close()

        ' The bar's maximum equals the count, and the loop adds one for each row read.
        ProgressBarMenu.Maximum = TotaleArticoli
        ProgressBarMenu.Value = 0

        g_Comando = "Select Codice, InTuttiIMagazzini from TabellaArticoli where Tipologia <> 'ArticoloCompostoKit' "
        Art.CommandText = g_Comando
        Art.Connection = ConnessioneDB
        Lettore = Art.ExecuteReader

        If Lettore.HasRows = True Then
            CiclaMagazzini = 0
            Do While Lettore.Read()
                CiclaMagazzini = CiclaMagazzini + 1
                g_Comando = "INSERT INTO TabellaMagazziniAssociataArticoli (CodiceArticoloAssociato, CodiceMagazzino, Attivo) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(Lettore("Codice"))) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Codice.Text) & "',"
                ' InTuttiIMagazzini is concatenated without quotes, as a bare value.
                g_Comando = g_Comando & "" & "" & Lettore("InTuttiIMagazzini") & ""
                g_Comando = g_Comando & ")"

                Comando2 = Comando2 & g_Comando & ";"

                ' Each statement is appended to Comando2 in both modes, but only the cloud branch
                ' sends and empties it.
                If g_ArchivioinCloud = False Then
                    Agg.CommandText = g_Comando
                    Agg.Connection = ConnessioneDB
                    Agg.ExecuteNonQuery()
                    Agg.Dispose()
                Else
                    ContaTotale = ContaTotale + 1
                    ContaParziale = ContaParziale + 1
                    ' Full batches: every 100th row sends the 100 statements gathered since the
                    ' last send.
                    If ContaTotale Mod 100 = 0 Then 'Quando arriva a 100
                        Comando2 = TraduciQueryPerSQL(Comando2)
                        Ini.CommandText = Comando2
                        Ini.Connection = ConnessioneDB
                        Ini.ExecuteNonQuery()
                        Ini.Dispose()
                        Comando2 = ""
                        ContaParziale = 0
                    Else
                        ' Final partial batch: with TotaleArticoli 250, full batches go at rows
                        ' 100 and 200, leaving 250 Mod 100 = 50; at row 250 ContaTotale exceeds
                        ' 200 and ContaParziale is 50, so the last 50 statements go. With a count
                        ' that is a multiple of 100 this branch never fires, since the full-batch
                        ' branch sends the last one.
                        If ContaTotale > TotaleArticoli - TotaleArticoli Mod 100 And ContaParziale = TotaleArticoli Mod 100 Then
                            Comando2 = TraduciQueryPerSQL(Comando2)
                            Ini.CommandText = Comando2
                            Ini.Connection = ConnessioneDB
                            Ini.ExecuteNonQuery()
                            Ini.Dispose()
                            Comando2 = ""
                            ContaParziale = 0
                        End If
                    End If
                End If

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()
                ' Refreshing the form on each row keeps the bar painted while the loop holds the
                ' UI thread.
                Me.Refresh()

            Loop
        End If

        Lettore.Close()
        If g_ArchivioinCloud = True Then : Semaforo("Verde")
        End If

        ' The bar is reset and the confirmation shown even when no articles were found.
        ProgressBarMenu.Value = 0
        MsgBox("Associazione Magazzini eseguita correttamente!", MsgBoxStyle.Information)

    End Sub
    ''' <summary>
    ''' Returns True, after showing its own error box, when a record with this code exists under a
    ''' different Indice. Only the first matching row is read; passing the edited record's Indice
    ''' lets it keep its own code, and passing 0 makes any match with a non-zero Indice a duplicate.
    ''' </summary>
    Function EsistenzaCodice(ByVal Indice As Integer, ByVal Codice As String) As Boolean

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim Ris As Boolean

        Ris = False

        ' Verifica se c'è un magazzino con lo stesso codice
        g_Comando = "Select Indice FROM TabellaMagazzini where codice = '" & ConvertiInStringa(Codice) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then

            Lettore.Read()

            If Lettore("Indice") <> Indice Then
                Ris = True
                MsgBox("Attenzione, codice magazzino già esistente, impossibile memorizzare!", vbCritical)
            End If

        End If

        Lettore.Close()

        EsistenzaCodice = Ris

    End Function
    ''' <summary>
    ''' Same rule as EsistenzaCodice, applied to Descrizione.
    ''' </summary>
    Function EsistenzaDescrizione(ByVal Indice As Integer, ByVal Descrizione As String) As Boolean

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim Ris As Boolean

        Ris = False

        ' Verifica se c'è un magazzino con la stessa descrizione
        g_Comando = "Select Indice FROM TabellaMagazzini where Descrizione = '" & ConvertiInStringa(Descrizione) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then

            Lettore.Read()

            If Lettore("Indice") <> Indice Then
                Ris = True
                MsgBox("Attenzione, descrizione magazzino già esistente, impossibile memorizzare!", vbCritical)
            End If

        End If

        Lettore.Close()

        EsistenzaDescrizione = Ris

    End Function
    ''' <summary>
    ''' Deletes the warehouse loaded in the edit boxes: first its TabellaMagazzini row by Indice,
    ''' then its article links by the code in Codice.Text, then logs, rebuilds the grid and clears
    ''' the form. It relies on the boxes still showing the selected row, as Griglia_Click and
    ''' Griglia_KeyDown leave them.
    ''' </summary>
    Sub Cancella()

        Dim Comando As New OleDb.OleDbCommand

        If Val(IndiceSelezione.Text) = 0 Then
            MsgBox("Attenzione selezionare il Magazzino da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Val turns the code into a number and "01" is converted to 1 for the comparison, so codes
        ' such as "1" or "001" are refused as well.
        If Val(Codice.Text) = "01" Then
            MsgBox("Impossibile cancellare il Magazzino con codice '01'!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Attenzione cancellare il Magazzino selezionato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Indice is numeric and concatenated without quotes; the code in the second statement is
        ' quoted through ConvertiInStringa.
        g_Comando = "DELETE from TabellaMagazzini where indice = " & Val(IndiceSelezione.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        g_Comando = "DELETE from TabellaMagazziniAssociataArticoli where CodiceMagazzino = '" & ConvertiInStringa(Codice.Text) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione magazzino (" & Codice.Text & " - " & Descrizione.Text & ")", False)
        End If

        AggiornaGriglia()
        PulisciCampi()

    End Sub
    ''' <summary>
    ''' Keeps the save button in step with the selection: an empty or zero Indice shows "Inserisci"
    ''' with the normal colour and clears the grid selection, any other value shows "Modifica" on
    ''' light yellow and selects the grid row holding that Indice.
    ''' </summary>
    Private Sub IndiceSelezione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndiceSelezione.TextChanged
        On Error Resume Next
        If Val(IndiceSelezione.Text) = 0 Then
            Inserisci.Text = "Inserisci"
            Inserisci.BackColor = CancellaTutto.BackColor
            Inserisci.UseVisualStyleBackColor = True
            Griglia.ClearSelection()
        Else
            Inserisci.Text = "Modifica"
            Inserisci.UseVisualStyleBackColor = True
            Inserisci.BackColor = Color.LightYellow
            ' When TrovaRowSelezionata finds no match it returns 0, so the first row gets
            ' selected.
            Griglia.Rows(TrovaRowSelezionata(CInt(Val(IndiceSelezione.Text)))).Selected = True
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns the index of the first grid row whose hidden column 0 equals IndiceTMP, or 0 when
    ''' none does; errors while reading rows are skipped.
    ''' </summary>
    Function TrovaRowSelezionata(ByVal IndiceTMP As Integer) As Integer
        Dim TrovatoRigaSelezionata As Integer
        Dim CiclaRighe As Integer

        On Error Resume Next

        TrovatoRigaSelezionata = 0

        For CiclaRighe = 0 To Griglia.RowCount - 1
            If Griglia.Rows(CiclaRighe).Cells(0).FormattedValue = IndiceTMP Then
                TrovatoRigaSelezionata = CiclaRighe
                Exit For
            End If
        Next

        On Error GoTo 0

        TrovaRowSelezionata = TrovatoRigaSelezionata

    End Function
    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Deletes every warehouse in the grid except "01" and those whose column 17 equals 1, together
    ''' with their article links, and logs each one. The warning appears only when a used warehouse
    ''' was skipped; skipping "01" alone gives no message.
    ''' </summary>
    Private Sub CancellaTutto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaTutto.Click

        Dim Comando As New OleDb.OleDbCommand
        Dim Cicla As Integer
        Dim CancellatoAlmenoUno As Boolean
        Dim SaltatoMagazzinoUtilizzato As Boolean

        If Griglia.RowCount = 0 Then
            MsgBox("Nessun Magazzino da cancellare!", MsgBoxStyle.Critical)
            PulisciCampi()
            Exit Sub
        End If
        If MsgBox("Attenzione, cancellare tutti i Magazzini visualizzati?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            PulisciCampi()
            Exit Sub
        Else
            For Cicla = 0 To Griglia.RowCount - 1
                ' Rows are read from the grid as it was built; it is not rebuilt until after the
                ' loop, so deletions in the database do not shift the row indices being walked.
                If Griglia.Rows(Cicla).Cells(1).FormattedValue <> "01" And Griglia.Rows(Cicla).Cells(17).Value <> 1 Then
                    ' The main table is deleted by Codice here, not by Indice as in Cancella.
                    g_Comando = "DELETE from TabellaMagazzini where Codice = '" & ConvertiInStringa(CStr(Griglia.Rows(Cicla).Cells(1).FormattedValue)) & "' "
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()

                    ' OleDb binds "?" placeholders by position, so the parameter name is not
                    ' matched; clearing the collection afterwards keeps the next row from carrying
                    ' two parameters. The same command object is reused after Dispose for every
                    ' statement.
                    g_Comando = "DELETE from TabellaMagazziniAssociataArticoli where CodiceMagazzino = ?"
                    Comando.CommandText = g_Comando
                    Comando.Parameters.AddWithValue("@CodiceMagazzino", CStr(Griglia.Rows(Cicla).Cells(1).FormattedValue))
                    Comando.Connection = ConnessioneDB
                    Comando.ExecuteNonQuery()
                    Comando.Parameters.Clear()
                    Comando.Dispose()
                    If g_DisabilitaLogOperazioni = False Then
                        ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione magazzino (" & Griglia.Rows(Cicla).Cells(1).FormattedValue & " - " & Griglia.Rows(Cicla).Cells(2).FormattedValue & ")", False)
                    End If
                    CancellatoAlmenoUno = True
                Else
                    If Griglia.Rows(Cicla).Cells(1).FormattedValue <> "01" And Griglia.Rows(Cicla).Cells(17).Value = 1 Then
                        SaltatoMagazzinoUtilizzato = True
                    End If
                End If
            Next

            If SaltatoMagazzinoUtilizzato = True Then
                MsgBox("Attenzione, non è possibile cancellare i magazzini che sono stati utilizzati ed il magazzino principale (01)!", MsgBoxStyle.Exclamation)
            End If

            AggiornaGriglia()
            PulisciCampi()

        End If

    End Sub
    ''' <summary>
    ''' After confirmation, deletes all warehouses with Indice above zero and then calls
    ''' InserisciParametriDefaultArchivio with "Magazzini", the database path and "Generale".
    ''' TabellaMagazziniAssociataArticoli is not touched here. The grid is rebuilt before F_MsgBox
    ''' is shown modally and again after it closes.
    ''' </summary>
    Private Sub ImpostaMagazziniDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpostaMagazziniDefault.Click

        Dim Comando As New OleDb.OleDbCommand

        If MsgBox("Attenzione, questa operazione cancellerà tutti i magazzini presenti ed inserirà automaticamente quello standard, continuare?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            'Inserire eventuali commenti aggiuntivi
        Else

            g_Comando = "DELETE from TabellaMagazzini where indice > 0"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            InserisciParametriDefaultArchivio("Magazzini", DBPath, "Generale", False)

            AggiornaGriglia()
            PulisciCampi()

            F_MsgBox.ShowDialog()
            AggiornaGriglia()

        End If

    End Sub
    ''' <summary>
    ''' Enter walks the address boxes in order: Denominazione, Indirizzo, Cap, Comune, Provincia,
    ''' Referente, Telefono, Note; each handler sets e.Handled for Enter so the key is not passed on
    ''' to the box.
    ''' </summary>
    Private Sub Denominazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Denominazione.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Indirizzo.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Indirizzo moves on to Cap.
    ''' </summary>
    Private Sub Indirizzo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Indirizzo.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Cap.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Cap moves on to Comune.
    ''' </summary>
    Private Sub Cap_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Cap.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Comune.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Comune moves on to Provincia.
    ''' </summary>
    Private Sub Comune_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Comune.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Provincia.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Provincia moves on to Referente.
    ''' </summary>
    Private Sub Provincia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Provincia.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Referente.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Referente moves on to Telefono.
    ''' </summary>
    Private Sub Referente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Referente.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Telefono.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Enter in Telefono moves to Note and does not save.
    ''' </summary>
    Private Sub Telefono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Telefono.KeyPress
        Dim tasto As Short

        tasto = Asc(e.KeyChar)
        If tasto = 13 Then : Note.Focus()
        End If

        Dim tastoInvio As Integer
        tastoInvio = Convert.ToInt32(e.KeyChar)
        e.Handled = (tastoInvio = Keys.Enter)

    End Sub
    ''' <summary>
    ''' Every key release in Descrizione copies its text into Denominazione, so typing there
    ''' overwrites any denomination entered before; Denominazione has to be edited after Descrizione
    ''' to keep a different value.
    ''' </summary>
    Private Sub Descrizione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Descrizione.KeyUp
        Denominazione.Text = Descrizione.Text
    End Sub
    Private Sub Descrizione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.TextChanged
    End Sub

End Class
