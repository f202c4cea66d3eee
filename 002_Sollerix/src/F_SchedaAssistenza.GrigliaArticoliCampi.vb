' Runs the article picker of the service-sheet form: a catalogue grid filtered by two search
' boxes, four combo filters, the chosen price list and warehouse, plus the path that copies a
' picked article into the RigheAssistenza rows. Every filter change (combo choice, Back/Delete on
' a combo, search-mode boxes, purchase-price box) ends in AggiornaGrigliaArticoli. That method
' rebuilds the grid and reapplies the header sort that SalvaOrdinamentoGrigliaArticoli stored in
' TabellaOrdinamentoGriglia. Clicking or moving through the grid stores the row's code in
' CodiceArticolo and the target row in RigaInserimentoArticolo, and double-click or Enter then
' reads them to insert the article. The handlers share form state, chiefly ChiApreArticoli,
' RigaInserimentoArticolo and RimaniInCodice, along with the g_Comando text and the ConnessioneDB
' connection.
Imports System.Data.OleDb
Imports System.Math
Imports System.Xml.XPath
Imports System.Object
Imports System.Char
Imports System.String
Imports System.DBNull
Imports System.DateTime

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the clicked column to the save routine, which reads the grid's current SortedColumn
    ''' and SortOrder instead of deciding the direction itself.
    ''' </summary>
    Private Sub GrigliaArticoli_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaArticoli.ColumnHeaderMouseClick
        Call SalvaOrdinamentoGrigliaArticoli(Me.Name, GrigliaArticoli.Name, e.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Keeps one row per Form and Griglia pair in TabellaOrdinamentoGriglia. It selects by that
    ''' pair, then builds an INSERT when nothing is found and an UPDATE of the same pair otherwise,
    ''' and runs it on the same command.
    ''' </summary>
    Sub SalvaOrdinamentoGrigliaArticoli(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)

        Dim Comm As New OleDbCommand
        Dim Rec1 As OleDbDataReader
        ' A grid with no sorted column (for instance a column that is not sortable) has nothing to
        ' store, so the table is left as it is.
        If GrigliaArticoli.SortedColumn Is Nothing Then Exit Sub

        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE " & _
        "Form = '" & ConvertiInStringa(NomeForm) & "' and " & _
        "Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"


        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Rec1 = Comm.ExecuteReader()
        Try
        ' Read only moves the cursor. HasRows below is what tells the INSERT and UPDATE branches
        ' apart.
        Rec1.Read()

        If Rec1.HasRows = False Then
            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) "
            g_Comando &= "VALUES ("
            g_Comando &= "'" & ConvertiInStringa(NomeForm) & "',"
            g_Comando &= "'" & ConvertiInStringa(NomeGriglia) & "',"
            ' Columns(NumeroColonnaCliccata).DataGridView is the grid itself, so Colonna is the
            ' index of the grid's sorted column, the value AggiornaGrigliaArticoli later passes to
            ' Columns(i).
            g_Comando &= "" & Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ","
            g_Comando &= "'" & ConvertiInStringa(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataPropertyName) & "',"
            ' SortOrder is None 0, Ascending 1, Descending 2, so subtracting one stores Ascending
            ' as 0 and Descending as 1. AggiornaGrigliaArticoli treats 1 as descending and
            ' anything else as ascending.
            g_Comando &= "" & Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & ""
            g_Comando &= ")"
        Else
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando &= "Form = '" & ConvertiInStringa(NomeForm) & "', "
            g_Comando &= "Griglia = '" & ConvertiInStringa(NomeGriglia) & "', "
            g_Comando &= "Colonna = " & Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index) & ", "
            g_Comando &= "NomeColonnaDB = '" & ConvertiInStringa(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataPropertyName) & "', "
            g_Comando &= "Ordinamento = " & Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1 & " "

            g_Comando &= "WHERE " & _
            "Form = '" & ConvertiInStringa(NomeForm) & "' and " & _
            "Griglia = '" & ConvertiInStringa(NomeGriglia) & "'"
        End If
        ' The reader has to be closed before ExecuteNonQuery, because an OleDb connection accepts
        ' no other command while a reader is open on it.
        Rec1.Close()

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Comm.ExecuteNonQuery()
        Finally
            ' Closing here as well releases the reader when ExecuteNonQuery or the text building
            ' throws before the earlier Close runs.
            Rec1.Close()
            Comm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Both search-mode settings are written whichever box was clicked, so the stored pair always
    ''' matches the two boxes. AggiornaGrigliaArticoli checks only CercaIniziali: checked gives a
    ''' prefix pattern such as 'AB%', unchecked gives '%AB%'.
    ''' </summary>
    Private Sub CercaIniziali_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp
        Call ScriviVarInteger("F_SchedaAssistenza_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        Call ScriviVarInteger("F_SchedaAssistenza_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        Call AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Same writes as the CercaIniziali handler, done in the other order, followed by a rebuild so
    ''' the new LIKE pattern takes effect right away.
    ''' </summary>
    Private Sub CercaInQualunqueParte_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp
        Call ScriviVarInteger("F_SchedaAssistenza_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        Call ScriviVarInteger("F_SchedaAssistenza_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        Call AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Fills the Campo1 combo with the distinct non-empty Campo1 values of TabellaArticoli, sorted,
    ''' for use as an exact-match filter in AggiornaGrigliaArticoli.
    ''' </summary>
    Sub CaricaCampo1()
        ' Any error jumps to FineCaricamento. The combo then keeps whatever items were added
        ' before the failure.
        On Error GoTo FineCaricamento

        Dim Comm As New OleDbCommand
        Dim Rec1 As OleDbDataReader

        ' The current text is saved and put back around Items.Clear, so an active filter value
        ' survives the reload even if it is no longer in the list.
        Dim Campo1TestoSelezionato As String = Me.Campo1.Text
        Me.Campo1.Text = "" : Me.Campo1.Items.Clear()
        Me.Campo1.Text = Campo1TestoSelezionato

        ' GROUP BY returns each value once, and the WHERE leaves empty strings out of the choices.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Rec1 = Comm.ExecuteReader()

        If Rec1.HasRows Then
            While Rec1.Read
                Me.Campo1.Items.Add(Rec1.Item("Campo1"))
            End While
        End If
FineCaricamento:
        ' Rec1 is still Nothing when the error happens before ExecuteReader, which is why the
        ' close is guarded.
        If Rec1 IsNot Nothing Then Rec1.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same reload pattern as CaricaCampo1, applied to the Campo2 combo and column.
    ''' </summary>
    Sub CaricaCampo2()
        On Error GoTo FineCaricamento

        Dim Comm As New OleDbCommand
        Dim Rec1 As OleDbDataReader

        ' Keeps the chosen Campo2 value across the clear and refill.
        Dim Campo2TestoSelezionato As String = Me.Campo2.Text
        Me.Campo2.Text = "" : Me.Campo2.Items.Clear()
        Me.Campo2.Text = Campo2TestoSelezionato

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Rec1 = Comm.ExecuteReader()

        If Rec1.HasRows Then
            While Rec1.Read
                Me.Campo2.Items.Add(Rec1.Item("Campo2"))
            End While
        End If
FineCaricamento:
        If Rec1 IsNot Nothing Then Rec1.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same reload pattern as CaricaCampo1, applied to the Campo3 combo and column.
    ''' </summary>
    Sub CaricaCampo3()
        On Error GoTo FineCaricamento

        Dim Comm As New OleDbCommand
        Dim Rec1 As OleDbDataReader

        ' Keeps the chosen Campo3 value across the clear and refill.
        Dim Campo3TestoSelezionato As String = Me.Campo3.Text
        Me.Campo3.Text = "" : Me.Campo3.Items.Clear()
        Me.Campo3.Text = Campo3TestoSelezionato

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Rec1 = Comm.ExecuteReader()

        If Rec1.HasRows Then
            While Rec1.Read
                Me.Campo3.Items.Add(Rec1.Item("Campo3"))
            End While
        End If
FineCaricamento:
        If Rec1 IsNot Nothing Then Rec1.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same reload pattern as CaricaCampo1, applied to the Campo4 combo and column.
    ''' </summary>
    Sub CaricaCampo4()
        On Error GoTo FineCaricamento

        Dim Comm As New OleDbCommand
        Dim Rec1 As OleDbDataReader

        ' Keeps the chosen Campo4 value across the clear and refill.
        Dim Campo4TestoSelezionato As String = Me.Campo4.Text
        Me.Campo4.Text = "" : Me.Campo4.Items.Clear()
        Me.Campo4.Text = Campo4TestoSelezionato

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Rec1 = Comm.ExecuteReader()

        If Rec1.HasRows Then
            While Rec1.Read
                Me.Campo4.Items.Add(Rec1.Item("Campo4"))
            End While
        End If
FineCaricamento:
        If Rec1 IsNot Nothing Then Rec1.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Back or Delete is the only keyboard way to drop the Campo1 filter. It empties the text, and
    ''' the grid is rebuilt without that condition.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Me.Campo1.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            '__ Disabilito la tastiera: solo utilizzando la combo
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting Handled in KeyDown does not stop the KeyPress that follows, so the character is also
    ''' swallowed here to keep typed text out of the combo.
    ''' </summary>
    Private Sub Campo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress
        '__ Disabilito la tastiera: solo utilizzando la combo
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Back or Delete clears the Campo2 filter and rebuilds the grid; every other key is ignored.
    ''' </summary>
    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Me.Campo2.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            '__ Disabilito la tastiera: solo utilizzando la combo
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows characters that KeyDown's Handled does not block.
    ''' </summary>
    Private Sub Campo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress
        '__ Disabilito la tastiera: solo utilizzando la combo
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Back or Delete clears the Campo3 filter and rebuilds the grid; every other key is ignored.
    ''' </summary>
    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Me.Campo3.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            '__ Disabilito la tastiera: solo utilizzando la combo
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows characters that KeyDown's Handled does not block.
    ''' </summary>
    Private Sub Campo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress
        '__ Disabilito la tastiera: solo utilizzando la combo
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Back or Delete clears the Campo4 filter and rebuilds the grid; every other key is ignored.
    ''' </summary>
    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Me.Campo4.Text = ""
            Call AggiornaGrigliaArticoli()
        Else
            '__ Disabilito la tastiera: solo utilizzando la combo
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows characters that KeyDown's Handled does not block.
    ''' </summary>
    Private Sub Campo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress
        '__ Disabilito la tastiera: solo utilizzando la combo
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Picking a value from the list is the normal way to set the Campo1 filter, and each pick
    ''' rebuilds the grid.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        Call AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' LabelCampo1 sits over the combo as a placeholder. Clicking it hides it and passes focus to
    ''' the combo underneath.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        Me.LabelCampo1.Visible = False
        Me.Campo1.Focus()
    End Sub

    ''' <summary>
    ''' Text that is already there is selected, so the next choice replaces it.
    ''' </summary>
    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        Me.LabelCampo1.Visible = False
        If Me.Campo1.Text <> "" Then
            Me.Campo1.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The placeholder comes back only when the combo is left empty.
    ''' </summary>
    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus
        If Me.Campo1.Text = "" Then
            Me.LabelCampo1.Visible = True
        Else
            Me.LabelCampo1.Visible = False
        End If
    End Sub

    ''__Questa è la funzione che fa passare la label: scrive e cancella il testo
    Private Sub Campo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        ' The Focused check keeps the label hidden while the user is in the box. For example, Back
        ' empties the text with focus still there, and the label waits for LostFocus.
        If Me.Campo1.Text = "" And Me.Campo1.Focused = False Then
            Me.LabelCampo1.Visible = True
        Else
            Me.LabelCampo1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder behaviour for Campo2, the same as LabelCampo1.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        Me.LabelCampo2.Visible = False
        Me.Campo2.Focus()
    End Sub

    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        Me.LabelCampo2.Visible = False
        If Me.Campo2.Text <> "" Then
            Me.Campo2.SelectAll()
        End If
    End Sub

    Private Sub Campo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus
        If Me.Campo2.Text = "" Then
            Me.LabelCampo2.Visible = True
        Else
            Me.LabelCampo2.Visible = False
        End If
    End Sub

    ''__Questa è la funzione che fa passare la label: scrive e cancella il testo
    Private Sub Campo2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged
        ' Shows the label only when the combo is empty and not focused.
        If Me.Campo2.Text = "" And Me.Campo2.Focused = False Then
            Me.LabelCampo2.Visible = True
        Else
            Me.LabelCampo2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder behaviour for Campo3, the same as LabelCampo1.
    ''' </summary>
    Private Sub LabelCampo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        Me.LabelCampo3.Visible = False
        Me.Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        Me.LabelCampo3.Visible = False
        If Me.Campo3.Text <> "" Then
            Me.Campo3.SelectAll()
        End If
    End Sub

    Private Sub Campo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus
        If Me.Campo3.Text = "" Then
            Me.LabelCampo3.Visible = True
        Else
            Me.LabelCampo3.Visible = False
        End If
    End Sub

    ''__Questa è la funzione che fa passare la label: scrive e cancella il testo
    Private Sub Campo3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged
        ' Shows the label only when the combo is empty and not focused.
        If Me.Campo3.Text = "" And Me.Campo3.Focused = False Then
            Me.LabelCampo3.Visible = True
        Else
            Me.LabelCampo3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder behaviour for Campo4, the same as LabelCampo1.
    ''' </summary>
    Private Sub LabelCampo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        Me.LabelCampo4.Visible = False
        Me.Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        Me.LabelCampo4.Visible = False
        If Me.Campo4.Text <> "" Then
            Me.Campo4.SelectAll()
        End If
    End Sub

    Private Sub Campo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus
        If Me.Campo4.Text = "" Then
            Me.LabelCampo4.Visible = True
        Else
            Me.LabelCampo4.Visible = False
        End If
    End Sub

    ''__Questa è la funzione che fa passare la label: scrive e cancella il testo
    Private Sub Campo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged
        ' Shows the label only when the combo is empty and not focused.
        If Me.Campo4.Text = "" And Me.Campo4.Focused = False Then
            Me.LabelCampo4.Visible = True
        Else
            Me.LabelCampo4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Inserts the article whose code the click/selection handler put in CodiceArticolo. A row is
    ''' always added and the article goes into the row before the new last one: with RowCount 5 the
    ''' grid grows to 6 and row index 4 is filled.
    ''' </summary>
    Private Sub GrigliaArticoli_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.DoubleClick
        If TrovatoArticoloGiaInDocumento(Me.CodiceArticolo.Text, RigheAssistenza.RowCount - 1) = False Then
            Me.RigheAssistenza.Rows.Add(1)
            Call InserisciArticoloInRiga(Me.CodiceArticolo.Text, RigheAssistenza.RowCount - 2, TrovaDatiArticolo(Me.CodiceArticolo.Text, "Tipologia"))
            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
            Me.RigheAssistenza.Focus()
            ' Column 3 of the filled row gets focus, so editing continues there after the insert.
            Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(3, RigheAssistenza.RowCount - 2)
        Else
            ' Answering No cancels the insert: the last row is cleared through PulisciRiga and
            ' focus goes to its first column.
            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                Me.RigheAssistenza.Focus()
                Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.RowCount - 1)
                Call PulisciRiga(RigheAssistenza.RowCount - 1)
            Else
                Me.RigheAssistenza.Rows.Add(1)
                Call InserisciArticoloInRiga(Me.CodiceArticolo.Text, RigheAssistenza.RowCount - 2, TrovaDatiArticolo(Me.CodiceArticolo.Text, "Tipologia"))
                Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                Me.RigheAssistenza.Focus()
                Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(3, RigheAssistenza.RowCount - 2)
            End If
        End If
        ' A kit article moves focus to column 0 of the last row and sets RimaniInCodice, so entry
        ' stays on the code column instead of the quantity-side cell chosen above.
        If TrovaDatiArticolo(Me.CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
            Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.RowCount - 1)
            RimaniInCodice = True
        End If
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the double-click. Enter inserts at RigaInserimentoArticolo, and
    ''' other keys are sent back to the search box that opened the grid.
    ''' </summary>
    Private Sub GrigliaArticoli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaArticoli.KeyDown
        Dim CodiceDaInserire As String = ""
        If Me.GrigliaArticoli.RowCount = 0 Then
            'Evita eccezioni quando si inserisce un articolo ricercandolo dalle combobox 
            If Me.CodiceRic.Text <> "" Then
                Me.CodiceRic.Focus()
            ElseIf Me.DescrizioneRic.Text <> "" Then
                Me.DescrizioneRic.Focus()
            Else
                Me.CodiceRic.Focus()
            End If
        Else
            Select Case e.KeyCode
                Case Keys.Enter
                    '__Evita il beep di Windows quando si preme invio
                    e.SuppressKeyPress = True
                    '__Inserisci del codice dalla griglia: è stato impostato dal mouse_click associato all'evento DoubleClick
                    If Me.CodiceArticolo.Text = "" Then
                        ' When nothing was clicked yet, Enter takes the code from the first grid
                        ' row, cell 1 being the Codice column built in AggiornaGrigliaArticoli.
                        CodiceDaInserire = Me.GrigliaArticoli.Rows(0).Cells(1).FormattedValue
                    Else
                        CodiceDaInserire = Me.CodiceArticolo.Text
                    End If
                    If CodiceDaInserire <> "" Then
                        If TrovatoArticoloGiaInDocumento(CodiceDaInserire, RigaInserimentoArticolo) = False Then
                            ' A row is added only when the target is the last row, so one empty
                            ' row always stays below. With RowCount 3 and target 2 a row is added;
                            ' with target 0 row 0 is overwritten and no row is added.
                            If RigheAssistenza.RowCount - 1 = RigaInserimentoArticolo Then
                                RigheAssistenza.Rows.Add(1)
                            End If
                            Call InserisciArticoloInRiga(CodiceDaInserire, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceDaInserire, "Tipologia"))
                            Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            Me.RigheAssistenza.Focus()
                            Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(3, RigaInserimentoArticolo)
                            ' Kits send focus to the code column of the last row, the same as in
                            ' the double-click path.
                            If TrovaDatiArticolo(CodiceDaInserire, "Tipologia") = "ArticoloCompostoKit" Then
                                Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        Else
                            ' Declining the duplicate clears the target row and puts focus on its
                            ' first cell.
                            If MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                Me.RigheAssistenza.Focus()
                                Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigaInserimentoArticolo)
                                Call PulisciRiga(RigaInserimentoArticolo)
                            Else
                                If RigheAssistenza.RowCount - 1 = RigaInserimentoArticolo Then
                                    RigheAssistenza.Rows.Add(1)
                                End If
                                Call InserisciArticoloInRiga(CodiceDaInserire, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceDaInserire, "Tipologia"))
                                Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                Me.RigheAssistenza.Focus()
                                Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(3, RigaInserimentoArticolo)
                                If TrovaDatiArticolo(CodiceDaInserire, "Tipologia") = "ArticoloCompostoKit" Then
                                    Me.RigheAssistenza.CurrentCell = RigheAssistenza.Item(0, RigheAssistenza.RowCount - 1)
                                    RimaniInCodice = True
                                End If
                            End If
                        End If

                    End If
                ' Escape leaves the grid without inserting anything and returns focus to the rows.
                Case Keys.Escape
                    Call AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    Me.RigheAssistenza.Focus()
                    Exit Sub
                ' Backspace while in the grid deletes the last character of the search text: "abc"
                ' becomes "ab", and the caret goes to the end so typing continues there.
                Case Keys.Back
                    If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then
                        Me.CodiceRic.Focus()
                        If Len(Me.CodiceRic.Text) > 0 Then
                            Me.CodiceRic.Text = Mid(Me.CodiceRic.Text, 1, Len(Me.CodiceRic.Text) - 1)
                        End If
                        Me.CodiceRic.SelectionStart = Len(Me.CodiceRic.Text)
                    End If
                    If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then
                        Me.DescrizioneRic.Focus()
                        If Len(Me.DescrizioneRic.Text) > 0 Then
                            Me.DescrizioneRic.Text = Mid(Me.DescrizioneRic.Text, 1, Len(Me.DescrizioneRic.Text) - 1)
                        End If
                        Me.DescrizioneRic.SelectionStart = Len(Me.DescrizioneRic.Text)
                    End If

                ' For digit and letter keys (Keys.D0 = 48 to Keys.Z = 90) the key's character is
                ' appended in lowercase, so pressing A appends "a". The text goes to the search box
                ' that opened the grid, or to both boxes when ChiApreArticoli is empty.
                Case 48 To 90
                    If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then
                        Me.CodiceRic.Focus()
                        Me.CodiceRic.Text = Me.CodiceRic.Text & LCase(Chr(e.KeyCode))
                        Me.CodiceRic.SelectionStart = Len(Me.CodiceRic.Text)
                    End If
                    If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then
                        Me.DescrizioneRic.Focus()
                        Me.DescrizioneRic.Text = Me.DescrizioneRic.Text & LCase(Chr(e.KeyCode))
                        Me.DescrizioneRic.SelectionStart = Len(Me.DescrizioneRic.Text)
                    End If

                ' NumPad0 to NumPad9 have key codes 96 to 105. KeyCode.ToString gives names like
                ' "NumPad7"; Mid from position 7 leaves "7", and Val turns it into the digit that
                ' is appended.
                Case 96 To 105
                    If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then
                        Me.CodiceRic.Focus()
                        Me.CodiceRic.Text = Me.CodiceRic.Text & Val(Mid(e.KeyCode.ToString, 7))
                        Me.CodiceRic.SelectionStart = Len(Me.CodiceRic.Text)
                    End If
                    If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then
                        Me.DescrizioneRic.Focus()
                        Me.DescrizioneRic.Text = Me.DescrizioneRic.Text & Val(Mid(e.KeyCode.ToString, 7))
                        Me.DescrizioneRic.SelectionStart = Len(Me.DescrizioneRic.Text)
                    End If

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Errors are skipped, for instance when the grid has no current row, and
    ''' RigaInserimentoArticolo then keeps its old value. Both branches read cell 1 (Codice) of the
    ''' current row.
    ''' </summary>
    Private Sub GrigliaArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.Click
        On Error Resume Next
        If GrigliaArticoli.CurrentRow.Index = 0 Then
            Me.CodiceArticolo.Text = Me.GrigliaArticoli.Rows(0).Cells(1).FormattedValue
        Else
            Me.CodiceArticolo.Text = Me.GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).FormattedValue
        End If
        ' The insert target is the row where the cursor sits in RigheAssistenza when the article
        ' is picked, and the Enter path of GrigliaArticoli_KeyDown reads it.
        RigaInserimentoArticolo = Me.RigheAssistenza.CurrentCell.RowIndex
        On Error GoTo 0
    End Sub

    Private Sub GrigliaArticoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.SelectionChanged
        'La routine SelectionChanged soppianta i metodi KeyDown e MouseClick associati alla griglia degli articoli
        If Me.GrigliaArticoli.SelectedRows.Count > 0 Then
            ' Passes dummy arguments, which the Click handler never reads, so arrow-key moves
            ' update CodiceArticolo and the target row just as a mouse click does.
            Call Me.GrigliaArticoli_Click("", Me.AcceptButton)
        End If

    End Sub

    ''' <summary>
    ''' Saves the checkbox and rebuilds the grid, keeping the scroll position so the list does not
    ''' jump back to the top.
    ''' </summary>
    Private Sub NascondiPrezzoDiAcquisto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NascondiPrezzoDiAcquisto.MouseUp
        On Error Resume Next
        Dim Riga As Integer

        ' Boolean.GetHashCode returns 1 for True and 0 for False, so the setting is stored as an
        ' integer flag.
        Call ScriviVarInteger("F_SchedaAssistenza_NascondiPrezzoDiAcquisto", NascondiPrezzoDiAcquisto.Checked.GetHashCode)

        Riga = GrigliaArticoli.FirstDisplayedScrollingRowIndex
        Call AggiornaGrigliaArticoli()
        ' When the rebuilt grid has fewer rows than the saved index, this assignment throws and
        ' Resume Next skips it.
        GrigliaArticoli.FirstDisplayedScrollingRowIndex = Riga
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Records that the code box opened the grid, so grid keystrokes are routed back here.
    ''' KeyPreview is turned off so form-level key handling does not see these keys first.
    ''' </summary>
    Private Sub CodiceRic_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRic.GotFocus
        'Permette di gestire il comportamento dell'evento KeyDown 
        ChiApreArticoli = "Codice"
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Turns form-level key preview back on once the code box loses focus.
    ''' </summary>
    Private Sub CodiceRic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRic.LostFocus
        'Permette di gestire il comportamento dell'evento KeyDown 
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Every key stops TimerGrigliaArticoli. Up or Down moves into the grid, whose KeyDown then
    ''' sends any further typing back to this box.
    ''' </summary>
    Private Sub CodiceRic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyDown
        Me.TimerGrigliaArticoli.Stop()
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            Me.GrigliaArticoli.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Fills the catalogue grid (GrigliaArticoli) from TabellaArticoli with the search fields, the
    ''' price list in use and the stock of the warehouse chosen. Cell 1 is the code that the other
    ''' handlers read; the saved header sort of TabellaOrdinamentoGriglia is applied after binding.
    ''' </summary>
    Public Sub AggiornaGrigliaArticoli()

        ' The grid is hidden and fully unbound because its columns are recreated on each call, and
        ' auto-generation is switched off so only the seven columns below appear.
        GrigliaArticoli.Visible = False
        GrigliaArticoli.DataSource = Nothing
        GrigliaArticoli.RowCount = 1
        GrigliaArticoli.ColumnCount = 0
        GrigliaArticoli.Refresh()
        GrigliaArticoli.AutoGenerateColumns = False

        Dim i As Integer
        Dim Comando As New OleDbCommand
        Dim CampoPrezzo As String = "PrezzoVendita1"

        ' An empty, unknown or "Vendita 1" list falls back to PrezzoVendita1. The chosen field is
        ' aliased to PrezzoListino so the bound column does not change.
        Select Case Listino.Text
            Case "Acquisto" : CampoPrezzo = "PrezzoAcquisto"
            Case "Vendita 2" : CampoPrezzo = "PrezzoVendita2"
            Case "Vendita 3" : CampoPrezzo = "PrezzoVendita3"
            Case "Vendita 4" : CampoPrezzo = "PrezzoVendita4"
            Case "Vendita 5" : CampoPrezzo = "PrezzoVendita5"
        End Select

        ' Only articles with Indice above zero that are active or have no ArticoloAttivo value are
        ' listed.
        Dim Sql As String = "Select TabellaArticoli.Indice, TabellaArticoli.Codice, TabellaArticoli.Descrizione, TabellaArticoli.UM, " & _
            "TabellaArticoli.Qta, TabellaArticoli.PrezzoAcquisto, TabellaArticoli." & CampoPrezzo & " as PrezzoListino " & _
            "From TabellaArticoli Where TabellaArticoli.Indice > 0 and (TabellaArticoli.ArticoloAttivo = 1 or isnull(TabellaArticoli.ArticoloAttivo)) "
        ' OleDb "?" placeholders are bound by position, so each AddWithValue has to follow its own
        ' Sql append in this same order.
        If CercaIniziali.Checked = True Then
            If CodiceRic.Text <> "" Then
                Sql = Sql & " and TabellaArticoli.Codice like ? "
                Comando.Parameters.AddWithValue("?", CodiceRic.Text & "%")
            End If
            If DescrizioneRic.Text <> "" Then
                Sql = Sql & " and TabellaArticoli.Descrizione like ? "
                Comando.Parameters.AddWithValue("?", DescrizioneRic.Text & "%")
            End If
        Else
            If CodiceRic.Text <> "" Then
                Sql = Sql & " and TabellaArticoli.Codice like ? "
                Comando.Parameters.AddWithValue("?", "%" & CodiceRic.Text & "%")
            End If
            If DescrizioneRic.Text <> "" Then
                Sql = Sql & " and TabellaArticoli.Descrizione like ? "
                Comando.Parameters.AddWithValue("?", "%" & DescrizioneRic.Text & "%")
            End If
        End If
        ' The combo filters match exactly, unlike the LIKE search on code and description.
        If Campo1.Text <> "" Then
            Sql = Sql & " and TabellaArticoli.Campo1 = ? "
            Comando.Parameters.AddWithValue("?", Campo1.Text)
        End If
        If Campo2.Text <> "" Then
            Sql = Sql & " and TabellaArticoli.Campo2 = ? "
            Comando.Parameters.AddWithValue("?", Campo2.Text)
        End If
        If Campo3.Text <> "" Then
            Sql = Sql & " and TabellaArticoli.Campo3 = ? "
            Comando.Parameters.AddWithValue("?", Campo3.Text)
        End If
        If Campo4.Text <> "" Then
            Sql = Sql & " and TabellaArticoli.Campo4 = ? "
            Comando.Parameters.AddWithValue("?", Campo4.Text)
        End If
        Sql = Sql & " ORDER BY TabellaArticoli.Codice "

        ' With the archive in the cloud, the finished query text goes through TraduciQueryPerSQL
        ' before it runs.
        If g_ArchivioinCloud = True Then
            Sql = FunzioniGenerali.TraduciQueryPerSQL(Sql)
        End If

        Try
            Comando.CommandText = Sql
            Comando.Connection = ConnessioneDB
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter(Comando)
            da.Fill(ds, "TabellaArticoli")

            ' With a warehouse chosen, the stock shown is that warehouse's one.
            If CodiceMagazzino.Text <> "" Then
                ' One extra lookup per listed article. The warehouse quantity replaces
                ' TabellaArticoli.Qta only when a non-null row exists, so articles missing from
                ' that warehouse keep the general stock.
                For Each Riga As DataRow In ds.Tables("TabellaArticoli").Rows
                    Dim ComandoQta As New OleDbCommand("Select Qta from TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = ? and CodiceMagazzino = ?", ConnessioneDB)
                    ComandoQta.Parameters.AddWithValue("?", CStr(Riga("Codice")))
                    ComandoQta.Parameters.AddWithValue("?", CodiceMagazzino.Text)
                    Dim Qta As Object = ComandoQta.ExecuteScalar()
                    If Not IsNothing(Qta) AndAlso Not IsDBNull(Qta) Then Riga("Qta") = Qta
                Next
            End If

            ' The columns are inserted at fixed positions that other code depends on: 0 is the
            ' hidden Indice, 1 is the Codice read by the click and Enter handlers, 5 is the
            ' purchase price and 6 is the list price.
            Dim ColumnIndice As New DataGridViewTextBoxColumn
            ColumnIndice.DataPropertyName = "Indice" : ColumnIndice.Name = "Indice" : ColumnIndice.HeaderText = "Indice"
            Dim ColumnCodice As New DataGridViewTextBoxColumn
            ColumnCodice.DataPropertyName = "Codice" : ColumnCodice.Name = "Codice" : ColumnCodice.HeaderText = "Codice" : ColumnCodice.Width = 120
            Dim ColumnDescrizione As New DataGridViewTextBoxColumn
            ColumnDescrizione.DataPropertyName = "Descrizione" : ColumnDescrizione.Name = "Descrizione" : ColumnDescrizione.HeaderText = "Descrizione"
            ColumnDescrizione.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Dim ColumnUM As New DataGridViewTextBoxColumn
            ColumnUM.DataPropertyName = "UM" : ColumnUM.Name = "UM" : ColumnUM.HeaderText = "UM" : ColumnUM.Width = 50
            Dim ColumnQta As New DataGridViewTextBoxColumn
            ColumnQta.DataPropertyName = "Qta" : ColumnQta.Name = "Qta" : ColumnQta.HeaderText = "Giacenza" : ColumnQta.Width = 90
            ColumnQta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnQta.DefaultCellStyle.Format = g_FormatoQta
            Dim ColumnAcquisto As New DataGridViewTextBoxColumn
            ColumnAcquisto.DataPropertyName = "PrezzoAcquisto" : ColumnAcquisto.Name = "PrezzoAcquisto" : ColumnAcquisto.HeaderText = "Acquisto" : ColumnAcquisto.Width = 100
            ColumnAcquisto.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnAcquisto.DefaultCellStyle.Format = g_FormatoNumeri
            Dim ColumnPrezzo As New DataGridViewTextBoxColumn
            ' The price header shows the list name, or "Vendita 1" when no list is chosen.
            ColumnPrezzo.DataPropertyName = "PrezzoListino" : ColumnPrezzo.Name = "PrezzoListino" : ColumnPrezzo.HeaderText = IIf(Listino.Text = "", "Vendita 1", Listino.Text) : ColumnPrezzo.Width = 100
            ColumnPrezzo.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnPrezzo.DefaultCellStyle.Format = g_FormatoNumeri

            GrigliaArticoli.Columns.Insert(0, ColumnIndice)
            GrigliaArticoli.Columns.Insert(1, ColumnCodice)
            GrigliaArticoli.Columns.Insert(2, ColumnDescrizione)
            GrigliaArticoli.Columns.Insert(3, ColumnUM)
            GrigliaArticoli.Columns.Insert(4, ColumnQta)
            GrigliaArticoli.Columns.Insert(5, ColumnAcquisto)
            GrigliaArticoli.Columns.Insert(6, ColumnPrezzo)

            ' Binding to the DataView is what lets the grid's Sort calls below reorder the rows.
            GrigliaArticoli.DataSource = ds.Tables("TabellaArticoli").DefaultView

            GrigliaArticoli.Columns(0).Visible = False
            ' The purchase-price column follows NascondiPrezzoDiAcquisto on each rebuild.
            GrigliaArticoli.Columns(5).Visible = Not NascondiPrezzoDiAcquisto.Checked

            ' i > 0 rules out both the hidden Indice column and a missing setting, and i <
            ' ColumnCount guards against an index beyond the seven columns.
            i = CaricaOrdinamentoGriglia(Me.Name, GrigliaArticoli.Name, "Colonna")
            If i > 0 And i < GrigliaArticoli.ColumnCount Then
                ' 1 is the value stored for Descending by SalvaOrdinamentoGrigliaArticoli.
                If CaricaOrdinamentoGriglia(Me.Name, GrigliaArticoli.Name, "Ordinamento") = 1 Then
                    GrigliaArticoli.Sort(GrigliaArticoli.Columns(i), System.ComponentModel.ListSortDirection.Descending)
                Else
                    GrigliaArticoli.Sort(GrigliaArticoli.Columns(i), System.ComponentModel.ListSortDirection.Ascending)
                End If
            End If
        Catch ex As Exception
            ' On failure the message is shown and the grid is still made visible, possibly with no
            ' columns or rows.
            MessageBox.Show(ex.Message)
        End Try

        GrigliaArticoli.Visible = True
        ' No row is left selected after the rebuild, so CodiceArticolo is changed only once the
        ' user clicks or moves in the grid.
        GrigliaArticoli.ClearSelection()

    End Sub

End Class
