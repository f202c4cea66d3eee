' Drives the item picker of the multiple-document form. The picker is made of the GrigliaArticoli
' grid, the code and description search boxes, and four pick-only combo filters, Campo1 to Campo4,
' which are filled with the distinct values found in TabellaArticoli. Each filter or option change
' ends in AggiornaGrigliaArticoli, which refills the grid from the current search text, filters,
' warehouse and price list. Clicking or moving the grid selection copies the item code into
' CodiceArticolo and records the target document row in RigaInserimentoArticolo. A double-click or
' Enter then writes that item into RigheCreazioneMultiplaDocumenti, asking first when the code is
' already present. Column sort choices are written to TabellaOrdinamentoGriglia, and the search
' and price options are written through ScriviVarInteger.
Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

#Region "SalvataggioColonne"

    ''' <summary>
    ''' Runs on each header click and passes the clicked column index, so the grid's current sort
    ''' column and direction are stored under this form and grid name.
    ''' </summary>
    Private Sub GrigliaArticoli_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaArticoli.ColumnHeaderMouseClick

        SalvaOrdinamentoGrigliaArticoli(Me.Name, GrigliaArticoli.Name, e.ColumnIndex)

    End Sub

    ''' <summary>
    ''' Keeps one row for each Form and Griglia pair in TabellaOrdinamentoGriglia. A select decides
    ''' between INSERT and UPDATE, and the same command object is reused for both steps. The sorted
    ''' column and its direction are always read from GrigliaArticoli, whatever NomeGriglia holds.
    ''' NumeroColonnaCliccata only chooses which column's DataPropertyName is stored.
    ''' </summary>
    Sub SalvaOrdinamentoGrigliaArticoli(ByVal NomeForm As String, ByVal NomeGriglia As String, ByVal NumeroColonnaCliccata As Integer)

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader = Nothing

        ' OleDb binds ? placeholders by position, so the parameter names below are only labels and
        ' the Add order must follow the placeholders.
        g_Comando = "Select Indice from TabellaOrdinamentoGriglia WHERE Form = ? and Griglia = ?"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("@Form", ConvertiInStringa(NomeForm))
        Comando.Parameters.AddWithValue("@Griglia", ConvertiInStringa(NomeGriglia))

        Try
        ' The Try has no Catch, so a database error reaches the caller, while Finally still closes
        ' the reader and disposes the command. If the grid has no sorted column, SortedColumn is
        ' Nothing and that exception likewise reaches the caller.
        Lettore = Comando.ExecuteReader
        Lettore.Read()

        ' No row for this pair means this is the first save, so a new record is inserted.
        If Lettore.HasRows = False Then

            g_Comando = "INSERT INTO TabellaOrdinamentoGriglia (Form,Griglia,Colonna,NomeColonnaDB,Ordinamento) " 'INSERISCO LA RIGA
            g_Comando += "VALUES (?, ?, ?, ?, ?)"

            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@Form", ConvertiInStringa(NomeForm))
            Comando.Parameters.AddWithValue("@Griglia", ConvertiInStringa(NomeGriglia))
            ' Colonna stores the index of the grid's sorted column, which can differ from the
            ' clicked one.
            Comando.Parameters.AddWithValue("@Colonna", Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index))
            Comando.Parameters.AddWithValue("@NomeColonnaDB", ConvertiInStringa(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataPropertyName))
            ' SortOrder is None=0, Ascending=1, Descending=2, so subtracting one stores 0 for
            ' ascending, 1 for descending and -1 for none. For example, a descending sort saves 2
            ' - 1 = 1.
            Comando.Parameters.AddWithValue("@Ordinamento", Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1)

        Else

            ' Form and Griglia are rewritten with their own values and then matched again in
            ' WHERE, so seven parameters are added, in exactly this order.
            g_Comando = "UPDATE TabellaOrdinamentoGriglia SET "
            g_Comando += "Form = ?, Griglia = ?, Colonna = ?, NomeColonnaDB = ?, Ordinamento = ? "
            g_Comando += "WHERE Form = ? and Griglia = ?"

            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@Form", ConvertiInStringa(NomeForm))
            Comando.Parameters.AddWithValue("@Griglia", ConvertiInStringa(NomeGriglia))
            Comando.Parameters.AddWithValue("@Colonna", Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortedColumn.Index))
            Comando.Parameters.AddWithValue("@NomeColonnaDB", ConvertiInStringa(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataPropertyName))
            Comando.Parameters.AddWithValue("@Ordinamento", Val(GrigliaArticoli.Columns(NumeroColonnaCliccata).DataGridView.SortOrder) - 1)
            Comando.Parameters.AddWithValue("@FormWhere", ConvertiInStringa(NomeForm))
            Comando.Parameters.AddWithValue("@GrigliaWhere", ConvertiInStringa(NomeGriglia))

        End If

        ' The reader is closed before the write because ExecuteNonQuery cannot run on this command
        ' and connection while a reader on them is still open.
        Lettore.Close()

        ' CommandText must be set again here because the command still holds the SELECT text;
        ' g_Comando now carries the INSERT or UPDATE chosen above.
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()

        Finally
            ' IsClosed prevents a second Close when the normal path has already closed the reader.
            If Lettore IsNot Nothing AndAlso Not Lettore.IsClosed Then Lettore.Close()
            Comando.Dispose()
        End Try

    End Sub

#End Region

#Region "CercaArticoli"

    ''' <summary>
    ''' Both check states are saved on either click, so the stored pair matches both boxes as shown.
    ''' The grid is then refilled with the new search mode.
    ''' </summary>
    Private Sub CercaIniziali_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp

        ScriviVarInteger("F_CreazioneMultiplaDocumenti_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_CreazioneMultiplaDocumenti_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    ''' <summary>
    ''' Mirror of CercaIniziali_MouseUp, writing the same two keys in the opposite order.
    ''' </summary>
    Private Sub CercaInQualunqueParte_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp

        ScriviVarInteger("F_CreazioneMultiplaDocumenti_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_CreazioneMultiplaDocumenti_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))

        AggiornaGrigliaArticoli()

    End Sub

#End Region

#Region "Distinta"

    ''' <summary>
    ''' Fills the Campo1 combo with each distinct non-empty Campo1 value of TabellaArticoli, in
    ''' ascending order; GROUP BY removes the duplicates.
    ''' </summary>
    Sub CaricaCampo1()

        ' Any error jumps to the end, so a failed query leaves the list empty or partly
        ' filled without a message.
        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim MioValore As String

        ' Text is saved and put back around Items.Clear so the filter value already chosen
        ' survives the reload, even when it is no longer in the list.
        MioValore = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = MioValore

        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        ' Lettore stays Nothing if ExecuteReader fails, which is why the cleanup below tests for
        ' Nothing before calling Close.
        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read
                Campo1.Items.Add(Lettore.Item("Campo1"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1 for the Campo2 column and combo, including the silent exit on
    ''' error.
    ''' </summary>
    Sub CaricaCampo2()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim MioValore As String

        MioValore = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = MioValore

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read
                Campo2.Items.Add(Lettore.Item("Campo2"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1 for the Campo3 column and combo.
    ''' </summary>
    Sub CaricaCampo3()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim MioValore As String

        MioValore = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = MioValore

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read
                Campo3.Items.Add(Lettore.Item("Campo3"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same steps as CaricaCampo1 for the Campo4 column and combo.
    ''' </summary>
    Sub CaricaCampo4()

        On Error GoTo FineCaricamento

        Dim Comando As New OleDb.OleDbCommand
        Dim Lettore As OleDb.OleDbDataReader
        Dim MioValore As String

        MioValore = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = MioValore

        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Lettore = Comando.ExecuteReader

        If Lettore.HasRows = True Then
            While Lettore.Read
                Campo4.Items.Add(Lettore.Item("Campo4"))
            End While
        End If
FineCaricamento:
        If Lettore IsNot Nothing Then Lettore.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Backspace or Delete wipes the whole filter at once and refills the grid. Every other key is
    ''' marked handled, so together with the KeyPress handler below, the combo can only be set by
    ''' choosing from its list.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True 'passa tutto tranne backspace e delete
        End If

    End Sub

    Private Sub Campo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress

        ' Blocks every typed character, Backspace included, so the text cannot be edited by
        ' keyboard; clearing goes through KeyDown instead.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same as Campo1_KeyDown, for Campo2.
    ''' </summary>
    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True 'passa tutto tranne backspace e delete
        End If

    End Sub

    Private Sub Campo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same as Campo1_KeyDown, for Campo3.
    ''' </summary>
    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True 'passa tutto tranne backspace e delete
        End If

    End Sub

    Private Sub Campo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same as Campo1_KeyDown, for Campo4.
    ''' </summary>
    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True 'passa tutto tranne backspace e delete
        End If

    End Sub

    Private Sub Campo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Picking a value from the list refills the grid with it as a filter; the Campo2 to Campo4
    ''' handlers below do the same.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub Campo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub Campo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged

        AggiornaGrigliaArticoli()

    End Sub

#Region "Campo1"

    ''' <summary>
    ''' LabelCampo1 serves as a placeholder hint for Campo1: clicking it hides it and hands focus to
    ''' the combo.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click

        LabelCampo1.Visible = False
        Campo1.Focus()

    End Sub

    ''' <summary>
    ''' The hint stays hidden while the combo has focus, and a non-empty value is selected whole on
    ''' entry.
    ''' </summary>
    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus

        LabelCampo1.Visible = False
        If Not Campo1.Text = "" Then
            Campo1.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' The hint returns only when focus leaves an empty combo.
    ''' </summary>
    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus

        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Covers text changed by code, such as the clear in Campo1_KeyDown or the save-and-restore in
    ''' CaricaCampo1. While the combo is focused, the hint stays hidden even when the text is empty.
    ''' </summary>
    Private Sub Campo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged

        If Campo1.Text = "" And Not Campo1.Focused Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If

    End Sub

#End Region

#Region "Campo2"

    ''' <summary>
    ''' Same placeholder behaviour as the Campo1 region, for Campo2 and LabelCampo2.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click

        LabelCampo2.Visible = False
        Campo2.Focus()

    End Sub

    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus

        LabelCampo2.Visible = False
        If Not Campo2.Text = "" Then
            Campo2.SelectAll()
        End If

    End Sub

    Private Sub Campo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus

        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If

    End Sub

    Private Sub Campo2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged

        If Campo2.Text = "" And Not Campo2.Focused Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If

    End Sub

#End Region

#Region "Campo3"

    ''' <summary>
    ''' Same placeholder behaviour as the Campo1 region, for Campo3 and LabelCampo3.
    ''' </summary>
    Private Sub LabelCampo3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click

        LabelCampo3.Visible = False
        Campo3.Focus()

    End Sub

    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus

        LabelCampo3.Visible = False
        If Not Campo3.Text = "" Then
            Campo3.SelectAll()
        End If

    End Sub

    Private Sub Campo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus

        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If

    End Sub

    Private Sub Campo3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged

        If Campo3.Text = "" And Not Campo3.Focused Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If

    End Sub

#End Region

#Region "Campo4"

    ''' <summary>
    ''' Same placeholder behaviour as the Campo1 region, for Campo4 and LabelCampo4.
    ''' </summary>
    Private Sub LabelCampo4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click

        LabelCampo4.Visible = False
        Campo4.Focus()

    End Sub

    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus

        LabelCampo4.Visible = False
        If Not Campo4.Text = "" Then
            Campo4.SelectAll()
        End If

    End Sub

    Private Sub Campo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus

        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If

    End Sub

    Private Sub Campo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged

        If Campo4.Text = "" And Not Campo4.Focused Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Inserts the item in CodiceArticolo at the end of the document grid. A row is added, and the
    ''' item is written into the row that was last before the add. For example, with 5 rows, Add
    ''' makes 6, the item goes to index 6 - 2 = 4, and the cursor lands on column 3 of that row.
    ''' </summary>
    Private Sub GrigliaArticoli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.DoubleClick

        Dim MsgRes As MsgBoxResult
        Dim Verifica As Boolean

        ' Verifica is True when the code is not yet in the document; the last row index is passed
        ' along with the code.
        Verifica = Not TrovatoArticoloGiaInDocumento(CodiceArticolo.Text, RigheCreazioneMultiplaDocumenti.RowCount - 1)

        If Verifica = True Then

            RigheCreazioneMultiplaDocumenti.Rows.Add(1)
            InserisciArticoloInRiga(CodiceArticolo.Text, RigheCreazioneMultiplaDocumenti.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia")) 'inserisco articolo nel nuovo documento
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
            RigheCreazioneMultiplaDocumenti.Focus()
            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigheCreazioneMultiplaDocumenti.RowCount - 2)

        Else

            ' On No nothing is inserted: focus returns to column 0 of the last row, and
            ' PulisciRiga clears that row.
            MsgRes = MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
            If MsgRes = MsgBoxResult.No Then
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                RigheCreazioneMultiplaDocumenti.Focus()
                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                PulisciRiga(RigheCreazioneMultiplaDocumenti.RowCount - 1)
            Else

                RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                InserisciArticoloInRiga(CodiceArticolo.Text, RigheCreazioneMultiplaDocumenti.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia")) 'inserisco articolo nel nuovo documento
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                RigheCreazioneMultiplaDocumenti.Focus()
                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigheCreazioneMultiplaDocumenti.RowCount - 2)

            End If

        End If

        ' Runs after every branch, including No. For a kit, the cursor moves to the code column of
        ' the last row and RimaniInCodice is set. TrovaDatiArticolo is queried again here instead
        ' of reusing the earlier result.
        If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
            RimaniInCodice = True
        End If

    End Sub

    ''' <summary>
    ''' Keyboard handling for the picker: Enter inserts, Escape leaves, and Backspace, letters and
    ''' digits are forwarded to the search box named by ChiApreArticoli, so typing can continue
    ''' while the grid has focus.
    ''' </summary>
    Private Sub GrigliaArticoli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaArticoli.KeyDown

        Dim Codice As String = ""
        Dim MsgRes As MsgBoxResult
        Dim Verifica As Boolean

        ' With an empty result, any key sends focus back to a search box: CodiceRic if it has
        ' text, otherwise DescrizioneRic if it has text, otherwise CodiceRic.
        If GrigliaArticoli.RowCount = 0 Then
            If Not CodiceRic.Text = "" Then
                CodiceRic.Focus()
            ElseIf Not DescrizioneRic.Text = "" Then
                DescrizioneRic.Focus()
            Else
                CodiceRic.Focus()
            End If
        Else

            Select Case e.KeyCode

                Case Keys.Enter, Keys.Return

                    e.SuppressKeyPress = True 'Sopprimi l'invio dell'evento tastiera alla form.

                    ' When CodiceArticolo is empty, the first row's code column is used, so Enter
                    ' on a fresh result takes the top match.
                    If CodiceArticolo.Text = "" Then
                        Codice = GrigliaArticoli.Rows(0).Cells(1).FormattedValue
                    Else
                        Codice = CodiceArticolo.Text
                    End If

                    If Not Codice = "" Then

                        ' Unlike the double-click path, Enter writes into RigaInserimentoArticolo,
                        ' the document row recorded by GrigliaArticoli_Click.
                        Verifica = Not TrovatoArticoloGiaInDocumento(Codice, RigaInserimentoArticolo)

                        If Verifica = True Then

                            ' A row is added only when the target is the last row, so a blank row
                            ' stays below. For example, with 3 rows and target 2 a fourth row is
                            ' added, while target 1 overwrites row 1 in place.
                            If RigheCreazioneMultiplaDocumenti.RowCount - 1 = RigaInserimentoArticolo Then
                                RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                            End If

                            InserisciArticoloInRiga(Codice, RigaInserimentoArticolo, TrovaDatiArticolo(Codice, "Tipologia")) 'inserisco articolo nel nuovo documento
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            RigheCreazioneMultiplaDocumenti.Focus()
                            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigaInserimentoArticolo)

                            ' For a kit, the cursor goes to the code column of the last row and
                            ' RimaniInCodice is set, overriding the column 3 position chosen just
                            ' above.
                            If TrovaDatiArticolo(Codice, "Tipologia") = "ArticoloCompostoKit" Then
                                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                                RimaniInCodice = True
                            End If

                        Else

                            MsgRes = MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                            ' On No, the target row is cleared and the cursor returns to its code
                            ' column.
                            If MsgRes = MsgBoxResult.No Then
                                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                RigheCreazioneMultiplaDocumenti.Focus()
                                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigaInserimentoArticolo)
                                PulisciRiga(RigaInserimentoArticolo)
                            Else

                                If RigheCreazioneMultiplaDocumenti.RowCount - 1 = RigaInserimentoArticolo Then
                                    RigheCreazioneMultiplaDocumenti.Rows.Add(1)
                                End If

                                InserisciArticoloInRiga(Codice, RigaInserimentoArticolo, TrovaDatiArticolo(Codice, "Tipologia")) 'inserisco articolo nel nuovo documento
                                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                RigheCreazioneMultiplaDocumenti.Focus()
                                RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(3, RigaInserimentoArticolo)

                                If TrovaDatiArticolo(Codice, "Tipologia") = "ArticoloCompostoKit" Then
                                    RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
                                    RimaniInCodice = True
                                End If

                            End If

                        End If


                    End If

                ' Closes the picker without inserting anything and returns focus to the document
                ' grid.
                Case Keys.Escape

                    AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                    RigheCreazioneMultiplaDocumenti.Focus()

                Case Keys.Back

                    ' An empty ChiApreArticoli matches both this case and the next, so Backspace
                    ' then trims both CodiceRic and DescrizioneRic, and focus ends in
                    ' DescrizioneRic.
                    If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then

                        CodiceRic.Focus()
                        If Len(CodiceRic.Text) > 0 Then
                            ' Mid from position 1 with length minus one drops the last character,
                            ' so "ab12" becomes "ab1"; an empty box is left unchanged.
                            CodiceRic.Text = Mid(CodiceRic.Text, 1, Len(CodiceRic.Text) - 1)
                        End If
                        ' The caret is moved to the end so further keys append.
                        CodiceRic.SelectionStart = Len(CodiceRic.Text)

                    End If

                    If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then

                        DescrizioneRic.Focus()
                        If Len(DescrizioneRic.Text) > 0 Then
                            DescrizioneRic.Text = Mid(DescrizioneRic.Text, 1, Len(DescrizioneRic.Text) - 1)
                        End If
                        DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)

                    End If

                Case Else

                    ' The range runs from Keys.D0 to Keys.Z. The key's character is appended in
                    ' lowercase: Keys.A adds "a", Keys.D0 adds "0".
                    If e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.Z Then

                        If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then

                            CodiceRic.Focus()
                            ' Chr of the key code gives the uppercase letter or the digit, and
                            ' LCase lowers it.
                            CodiceRic.Text = CodiceRic.Text & LCase(Chr(e.KeyCode))
                            CodiceRic.SelectionStart = Len(CodiceRic.Text)

                        End If

                        If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then

                            DescrizioneRic.Focus()
                            DescrizioneRic.Text = DescrizioneRic.Text & LCase(Chr(e.KeyCode))
                            DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)

                        End If

                    End If

                    ' Numeric keypad codes lie outside D0 to Z, so the digit is taken from the key
                    ' name: Keys.NumPad7 gives "NumPad7", Replace leaves "7", and Val returns 7,
                    ' which is appended as "7".
                    If e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then

                        If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then

                            CodiceRic.Focus()
                            CodiceRic.Text = CodiceRic.Text & Val(Replace(e.KeyCode.ToString, "NumPad", ""))
                            CodiceRic.SelectionStart = Len(CodiceRic.Text)

                        End If

                        If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then

                            DescrizioneRic.Focus()
                            DescrizioneRic.Text = DescrizioneRic.Text & Val(Replace(e.KeyCode.ToString, "NumPad", ""))
                            DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)

                        End If

                    End If

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Copies the code of the clicked item into CodiceArticolo and stores the document grid's
    ''' current row as RigaInserimentoArticolo. On Error Resume Next skips any step that fails, for
    ''' example with no current row or cell, which leaves the previous value in place.
    ''' </summary>
    Private Sub GrigliaArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.Click

        On Error Resume Next

        ' Both branches read column 1 of the current row; the first branch simply names row 0
        ' directly.
        If GrigliaArticoli.CurrentRow.Index = 0 Then
            CodiceArticolo.Text = GrigliaArticoli.Rows(0).Cells(1).FormattedValue
        Else
            CodiceArticolo.Text = GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).FormattedValue
        End If
        RigaInserimentoArticolo = RigheCreazioneMultiplaDocumenti.CurrentCell.RowIndex

        On Error GoTo 0

    End Sub

    Private Sub GrigliaArticoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.SelectionChanged

        'questo serve per quando si seleziona una colonna diversa da quella di anteprima, in modo da prendere sempre l'articolo cliccato
        If GrigliaArticoli.SelectedRows.Count > 0 Then
            ' The Click handler ignores its arguments, so placeholder values are passed. This
            ' keeps CodiceArticolo in step with arrow-key moves, not only mouse clicks.
            GrigliaArticoli_Click("", AcceptButton)
        End If

    End Sub

    ''' <summary>
    ''' Saves the hide-purchase-price option and refills the grid while keeping the scroll position.
    ''' </summary>
    Private Sub NascondiPrezzoDiAcquisto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NascondiPrezzoDiAcquisto.MouseUp

        On Error Resume Next

        Dim FirstDisplayedScrollingRowIndex As Integer

        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the option is stored as 0 or 1
        ' under this key.
        ScriviVarInteger("F_SchedaAssistenza_NascondiPrezzoDiAcquisto", NascondiPrezzoDiAcquisto.Checked.GetHashCode)
        FirstDisplayedScrollingRowIndex = GrigliaArticoli.FirstDisplayedScrollingRowIndex
        AggiornaGrigliaArticoli()
        ' If the refilled grid has fewer rows, the restore fails and On Error Resume Next skips
        ' it, leaving the grid at its new position.
        GrigliaArticoli.FirstDisplayedScrollingRowIndex = FirstDisplayedScrollingRowIndex

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Setting ChiApreArticoli to "Codice" routes keys typed in the grid back to this box.
    ''' KeyPreview is turned off while the box has focus so the form does not see its keystrokes
    ''' first, and LostFocus turns it back on.
    ''' </summary>
    Private Sub CodiceRic_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRic.GotFocus

        ChiApreArticoli = "Codice"
        Me.KeyPreview = False

    End Sub

    Private Sub CodiceRic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRic.LostFocus

        Me.KeyPreview = True

    End Sub

    Private Sub CodiceRic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyDown

        ' Every key pressed in the box stops TimerGrigliaArticoli.
        TimerGrigliaArticoli.Stop()

        ' Up or Down moves focus into the grid, so the arrows then browse the results.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            GrigliaArticoli.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Refills the item picker from the search boxes, the free fields, the warehouse and the price
    ''' list chosen in Listino.
    ''' </summary>
    Public Sub AggiornaGrigliaArticoli()
        ' Only CercaIniziali.Checked is passed; CercaInQualunqueParte has no argument of its own.
        ' The last argument is the negation of NascondiPrezzoDiAcquisto, so an unchecked box
        ' passes True.
        RiempiGrigliaArticoliDocumento(GrigliaArticoli, CodiceRic.Text, DescrizioneRic.Text, CercaIniziali.Checked, Campo1.Text, Campo2.Text, Campo3.Text, Campo4.Text,
                                       CodiceMagazzino.Text, Listino.Text, Not NascondiPrezzoDiAcquisto.Checked)
    End Sub

End Class
