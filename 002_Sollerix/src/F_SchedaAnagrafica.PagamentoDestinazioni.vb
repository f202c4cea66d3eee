' Handles the payment, discount, VAT and delivery-destination fields of a registry form, and marks
' the form as changed through the shared Modificato flag. The selected payment text is matched
' against the VPagamenti table to fill the payment code. Destinations for the record numbered by
' Indice are read from TabellaDestinazioniAnagrafica into Griglia by CaricaDestinazioni, whose
' column layout DimensionaGriglia fixes: column 9 is a delete button, column 10 the default flag,
' and columns 3 to 8 and 11 are hidden data. Clicking a grid row copies it into the edit fields
' and stores its index in RigaSelezionata, so InserisciDestinazione overwrites that row instead of
' appending. SalvaDestinazioni deletes every stored destination for the record, inserts one row
' per grid row, then reloads the grid.
Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    Public Sub CaricaCodicePagamento()

        ' Errors such as an index past the bounds of VPagamenti are skipped, so the method never
        ' raises and CodicePagamento can keep its previous value.
        On Error Resume Next

        ' Scans rows 1 to 100 of VPagamenti, where column 1 non-empty marks a used row, column 3
        ' holds the payment description and column 2 its code. A match on Pagamento's text is
        ' case-insensitive, so "Bonifico" matches "BONIFICO". The first row with an empty column 1
        ' ends the table and clears the code. If all 100 rows are used and none match, the code is
        ' left unchanged.
        For c = 1 To 100
            If VPagamenti(c, 1) <> "" Then
                If UCase(VPagamenti(c, 3)) = UCase(ConvertiInStringa(Pagamento.Text)) Then
                    CodicePagamento.Text = VPagamenti(c, 2)
                    Exit For
                End If
            Else
                CodicePagamento.Text = ""
                Exit For
            End If
        Next

        On Error GoTo 0

    End Sub
    Private Sub Pagamento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Pagamento.SelectedIndexChanged
        CaricaCodicePagamento()
        ' Set after the code lookup so that any payment change flags the record as unsaved.
        Modificato = True
    End Sub
    Private Sub Sconto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto2.KeyPress
        Dim Ks As Short
        Ks = Asc(e.KeyChar)
        ' In ASCII, 46 is the period and 44 the comma, so a typed decimal point becomes a comma.
        If Ks = 46 Then
            e.KeyChar = Chr(44)
        End If
        ' Enter (13) moves focus on to Banca, as Sconto1 moves on to Sconto2.
        If Ks = 13 Then
            e.Handled = True
            Banca.Focus()
        End If
        Dim kn As Integer
        kn = Convert.ToInt32(e.KeyChar)
        ' This final assignment decides Handled: only Enter is swallowed, and every other key,
        ' including the converted comma, reaches the box.
        e.Handled = (kn = 13)
    End Sub
    Private Sub Sconto1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sconto1.KeyPress
        Dim Ks As Short
        Ks = Asc(e.KeyChar)
        If Ks = 46 Then
            e.KeyChar = Chr(44)
        End If
        If Ks = 13 Then
            e.Handled = True
            ' Enter here moves to the second discount, so the two discount boxes are filled in
            ' sequence.
            Sconto2.Focus()
        End If
        Dim kn As Integer
        kn = Convert.ToInt32(e.KeyChar)
        e.Handled = (kn = 13)
    End Sub
    Private Sub InserisciAnagraficaInDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciAnagraficaInDocumento.Click

        On Error Resume Next


        ' VerificaModificato is consulted only when there are unsaved changes. If it returns
        ' False, the form stays open and no index is handed back.
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        ' Val reads the leading number, so "12" gives 12 and an empty box gives 0. The caller
        ' picks the chosen record up from g_IndiceAnagrafica after the form closes.
        g_IndiceAnagrafica = Val(Indice.Text)

        Me.Close()


        On Error GoTo 0

    End Sub
    Private Sub CopiaAnagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaAnagrafica.Click
        ' Only records the index in a global. Nothing is copied here.
        g_IndiceAnagraficaCopiata = Val(Indice.Text)
    End Sub
    Private Sub Sconto2_LostFocus(sender As System.Object, e As System.EventArgs) Handles Sconto2.LostFocus
        ' Normalises the typed discount through ConvertiInNumero. A result of exactly "0" is shown
        ' as an empty box, so no discount and zero look the same.
        Sconto2.Text = ConvertiInNumero(Sconto2.Text)
        If Sconto2.Text = "0" Then Sconto2.Text = ""
    End Sub
    Private Sub Sconto2_TextChanged(sender As System.Object, e As System.EventArgs) Handles Sconto2.TextChanged
        Modificato = True
    End Sub
    Private Sub Sconto1_LostFocus(sender As System.Object, e As System.EventArgs) Handles Sconto1.LostFocus
        Sconto1.Text = ConvertiInNumero(Sconto1.Text)
        If Sconto1.Text = "0" Then Sconto1.Text = ""
    End Sub
    Private Sub Sconto1_TextChanged(sender As System.Object, e As System.EventArgs) Handles Sconto1.TextChanged
        Modificato = True
    End Sub
    Private Sub Listino_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Listino.SelectedIndexChanged
        Modificato = True
    End Sub
    Private Sub CodiceIva_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodiceIva.SelectedIndexChanged
        Modificato = True
        ' Refreshes the VAT wording shown next to the code each time the code changes.
        DicituraIva.Text = TrovaDicituraInStampaCodiceIva(CodiceIva.Text)
    End Sub
    Private Sub ResetCampiDestinazione_Click(sender As System.Object, e As System.EventArgs) Handles ResetCampiDestinazione.Click
        PulisciCampiDestinazione()
    End Sub
    Private Sub StampaFoglioAdesivoPerPacchi_Click(sender As System.Object, e As System.EventArgs) Handles StampaFoglioAdesivoPerPacchi.Click
        ' The label needs at least a name. An empty address or city is still accepted.
        If RagioneSocialeDestinazione.Text = "" Then
            MsgBox("Attenzione, selezionare la destinazione o valorizzare manualmente la ragione sociale!", MsgBoxStyle.Critical)
        Else
            g_RagioneSocialeEtichettePacchi = RagioneSocialeDestinazione.Text
            g_Riga1EtichettePacchi = IndirizzoDestinazione.Text
            ' The province is added in parentheses only when it is not blank after trimming. For
            ' example, Cap "20100", Comune "Milano", Prov "MI" gives "20100 Milano (MI)", while an
            ' empty province gives "20100 Milano".
            If Trim(ProvinciaDestinazione.Text) <> "" Then
                g_Riga2EtichettePacchi = CapDestinazione.Text & " " & ComuneDestinazione.Text & " (" & ProvinciaDestinazione.Text & ")"
            Else
                g_Riga2EtichettePacchi = CapDestinazione.Text & " " & ComuneDestinazione.Text
            End If
            g_Riga3EtichettePacchi = NoteDestinazione.Text
            ' F_Etichette opens modally only after all four label globals are set.
            F_Etichette.ShowDialog()
        End If
    End Sub
    Public Sub DimensionaGriglia()

        ' Hidden while the columns are torn down and rebuilt, and shown again once the layout is
        ' complete.
        Griglia.Visible = False

        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        ' Setting ColumnCount to 0 removes every column, and its rows with it, before the fixed
        ' layout below is inserted.
        Griglia.ColumnCount = 0

        Griglia.Refresh()

        Griglia.AutoGenerateColumns = False

        Dim Colonna0 As New DataGridViewTextBoxColumn
        Colonna0.HeaderText = "Codice"
        Colonna0.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Colonna0.Width = 60

        Dim Colonna1 As New DataGridViewTextBoxColumn
        Colonna1.HeaderText = "Denominazione"
        Colonna1.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Colonna1.Width = 175

        Dim Colonna2 As New DataGridViewTextBoxColumn
        Colonna2.HeaderText = "Indirizzo"
        Colonna2.Width = 240
        ' The address column is the only Fill column, so it takes whatever width the visible
        ' columns leave.
        Colonna2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Dim Colonna3 As New DataGridViewTextBoxColumn
        Colonna3.HeaderText = "CapDestinazione"
        Colonna3.Width = 100

        Dim Colonna4 As New DataGridViewTextBoxColumn
        Colonna4.HeaderText = "ComuneDestinazione"
        Colonna4.Width = 100

        Dim Colonna5 As New DataGridViewTextBoxColumn
        Colonna5.HeaderText = "ProvinciaDestinazione"
        Colonna5.Width = 100

        Dim Colonna6 As New DataGridViewTextBoxColumn
        Colonna6.HeaderText = "StatoDestinazione"
        Colonna6.Width = 100

        Dim Colonna7 As New DataGridViewTextBoxColumn
        Colonna7.HeaderText = "TelefonoDestinazione"
        Colonna7.Width = 100

        Dim Colonna8 As New DataGridViewTextBoxColumn
        Colonna8.HeaderText = "NoteDestinazione"
        Colonna8.Width = 100

        ' Column 9 carries only the button image and no data. Griglia_MouseUp treats a click in
        ' this column as a delete of that row.
        Dim Colonna9 As New DataGridViewImageColumn
        Colonna9.Image = PulsantePerImmagine.Image
        Colonna9.DataPropertyName = ""
        Colonna9.HeaderText = ""
        Colonna9.Name = ""
        Colonna9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Colonna9.Width = 30

        ' Column 10 holds the default flag as 1 or 0. Griglia_MouseUp toggles it, and
        ' SalvaDestinazioni writes it to the Predefinita field.
        Dim Colonna10 As New DataGridViewCheckBoxColumn
        Colonna10.DataPropertyName = "Predefinita"
        Colonna10.HeaderText = "Pr."
        Colonna10.Name = "Predefinita"
        Colonna10.DefaultCellStyle.BackColor = System.Drawing.Color.LightGray
        Colonna10.Width = 30

        Dim Colonna11 As New DataGridViewTextBoxColumn
        Colonna11.HeaderText = "ZoneDestinazione"
        Colonna11.Width = 100

        ' The insert positions are the cell indices used everywhere else in this class (0 code, 1
        ' name, 2 address, 3 to 8 postcode through notes, 9 delete, 10 default, 11 zone).
        ' Reordering them would shift data between fields.
        Griglia.Columns.Insert(0, Colonna0)
        Griglia.Columns.Insert(1, Colonna1)
        Griglia.Columns.Insert(2, Colonna2)
        Griglia.Columns.Insert(3, Colonna3)
        Griglia.Columns.Insert(4, Colonna4)
        Griglia.Columns.Insert(5, Colonna5)
        Griglia.Columns.Insert(6, Colonna6)
        Griglia.Columns.Insert(7, Colonna7)
        Griglia.Columns.Insert(8, Colonna8)
        Griglia.Columns.Insert(9, Colonna9)
        Griglia.Columns.Insert(10, Colonna10)
        Griglia.Columns.Insert(11, Colonna11)

        ' The hidden columns still hold their values, which are loaded into the edit fields on
        ' click and saved to the database.
        Griglia.Columns(3).Visible = False
        Griglia.Columns(4).Visible = False
        Griglia.Columns(5).Visible = False
        Griglia.Columns(6).Visible = False
        Griglia.Columns(7).Visible = False
        Griglia.Columns(8).Visible = False
        Griglia.Columns(11).Visible = False

        ' Sorting is turned off so row positions stay as loaded. RigaSelezionata stores a plain
        ' row index, and a re-sort would point it at a different destination.
        For c = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Griglia.Visible = True

        ' RigaSelezionata works as the edit state: empty means no row is being edited, and a
        ' number is the index of the grid row that InserisciDestinazione will overwrite.
        RigaSelezionata.Text = ""
        Griglia.ClearSelection()

    End Sub
    Private Sub InserisciDestinazione_Click(sender As System.Object, e As System.EventArgs) Handles InserisciDestinazione.Click
        If RagioneSocialeDestinazione.Text = "" Then
            MsgBox("Attenzione, valorizzare la denominazione.", MsgBoxStyle.Critical)
            RagioneSocialeDestinazione.Focus()
        Else
            ' Every cell is rewritten on the stored row. Column 9 is skipped because its image
            ' comes from the column.
            If RigaSelezionata.Text <> "" Then
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(0).Value = Trim(CodiceDestinazione.Text)
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(1).Value = RagioneSocialeDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(2).Value = IndirizzoDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(3).Value = CapDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(4).Value = ComuneDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(5).Value = ProvinciaDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(6).Value = StatoDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(7).Value = TelefonoDestinazione.Text
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(8).Value = NoteDestinazione.Text
                ' Boolean.GetHashCode gives 1 for True and 0 for False, matching the 1/0 values
                ' that Griglia_MouseUp compares against.
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(10).Value = Predefinita.Checked.GetHashCode
                Griglia.Rows(Val(RigaSelezionata.Text)).Cells(11).Value = ZonaDestinazione.Text
                ' Cleared so the next insert appends a new row instead of overwriting this one
                ' again.
                RigaSelezionata.Text = ""
            Else 'INSERIMENTO RIGA
                ' The new row is the last one, so every cell below is addressed through RowCount -
                ' 1.
                Griglia.Rows.Add(1)
                Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = Trim(CodiceDestinazione.Text)
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = RagioneSocialeDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = IndirizzoDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = CapDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = ComuneDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = ProvinciaDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = StatoDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = TelefonoDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = NoteDestinazione.Text
                Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = Predefinita.Checked.GetHashCode
                Griglia.Rows(Griglia.RowCount - 1).Cells(11).Value = ZonaDestinazione.Text
            End If
            ' Grid edits are not saved here. They only flag the record, and SalvaDestinazioni
            ' later writes them.
            Modificato = True
            PulisciCampiDestinazione()
            RagioneSocialeDestinazione.Focus()
        End If
    End Sub
    Private Sub Griglia_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown
        ' Every key reaching the grid is marked handled, so the row is chosen with the mouse, and
        ' RigaSelezionata stays in step with the clicked row.
        e.Handled = True
    End Sub
    Private Sub Griglia_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseUp
        ' If there is no current row, CurrentRow is Nothing and the statements that use it are
        ' skipped instead of raising.
        On Error Resume Next
        If Griglia.CurrentCellAddress.X = 9 Then
            ' After a delete, later rows move up by one, so RigaSelezionata is cleared rather than
            ' left pointing at a shifted index.
            Griglia.Rows.RemoveAt(Griglia.CurrentRow.Index)
            PulisciCampiDestinazione()
            RigaSelezionata.Text = ""
            Modificato = True
        Else
            ' Set before TogliAltrePredefinite runs, so the clicked row is spared while all others
            ' are reset.
            RigaSelezionata.Text = Griglia.CurrentRow.Index
            If Griglia.CurrentCellAddress.X = 10 Then
                ' The other rows are zeroed first, then the clicked row flips between 1 and 0. For
                ' example, if row 2 was default and row 0 is clicked, rows 1 and 2 become 0 and
                ' row 0 becomes 1. At most one row keeps the flag, and clicking the default row
                ' again leaves none.
                TogliAltrePredefinite()
                If Griglia.Rows(Griglia.CurrentRow.Index).Cells(10).Value = 1 Then
                    Griglia.Rows(Griglia.CurrentRow.Index).Cells(10).Value = 0
                Else
                    Griglia.Rows(Griglia.CurrentRow.Index).Cells(10).Value = 1
                End If
                PulisciCampiDestinazione()
                RigaSelezionata.Text = ""
                Modificato = True
            Else
                ' Loads the row into the edit fields using FormattedValue, so DBNull cells show as
                ' empty text. The default flag goes through Converti10 instead because it feeds a
                ' check box.
                CodiceDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
                RagioneSocialeDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(1).FormattedValue
                IndirizzoDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).FormattedValue
                CapDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).FormattedValue
                ComuneDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(4).FormattedValue
                ProvinciaDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(5).FormattedValue
                StatoDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(6).FormattedValue
                TelefonoDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(7).FormattedValue
                NoteDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(8).FormattedValue
                Predefinita.Checked = Converti10(Griglia.Rows(Griglia.CurrentRow.Index).Cells(10).Value)
                ZonaDestinazione.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(11).FormattedValue
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub Griglia_CellMouseLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Griglia_CellMouseMove(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' Shows a hand cursor over the delete (9) and default (10) columns, the only ones that act
        ' on a click. CellMouseLeave restores the default cursor.
        If e.ColumnIndex = 9 Or e.ColumnIndex = 10 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub Griglia_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim Ks As Short
        Ks = Asc(e.KeyChar)
        ' Escape (27) clears the edit fields and the selection. Every other character is swallowed
        ' so cells cannot be typed into.
        If Ks = 27 Then
            PulisciCampiDestinazione()
            Griglia.ClearSelection()
        Else
            e.Handled = True
        End If
    End Sub
    Public Sub CaricaDestinazioni()
        Dim Comando As New OleDb.OleDbCommand
        ' Indice is embedded as a number through Val, so non-numeric text selects record 0. Rows
        ' come back in the table's Indice order, which becomes the grid order.
        g_Comando = "Select * from TabellaDestinazioniAnagrafica where IndiceAnagrafica = " & Val(Indice.Text) & " ORDER BY Indice "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Lettore As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Lettore.HasRows Then


            ' Only rows are cleared here, not columns, so the columns must already have been built
            ' by DimensionaGriglia before Rows.Add can fill them.
            Griglia.Visible = False

            Griglia.DataSource = Nothing
            Griglia.RowCount = 0

            Griglia.Refresh()

            Do While Lettore.Read
                Griglia.Rows.Add(1)
                ' Null code, default flag and zone are replaced with "", 0 and "", so the default
                ' flag stays 0 or 1 for the toggle in Griglia_MouseUp. The other fields are copied
                ' as read, and any nulls show as empty through FormattedValue.
                If Not IsDBNull(Lettore.Item("CodiceDestinazione")) Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = Lettore.Item("CodiceDestinazione")
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(0).Value = ""
                End If
                Griglia.Rows(Griglia.RowCount - 1).Cells(1).Value = Lettore.Item("RagioneSocialeDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(2).Value = Lettore.Item("IndirizzoDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(3).Value = Lettore.Item("CapDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(4).Value = Lettore.Item("ComuneDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(5).Value = Lettore.Item("ProvinciaDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(6).Value = Lettore.Item("StatoDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(7).Value = Lettore.Item("TelefonoDestinazione")
                Griglia.Rows(Griglia.RowCount - 1).Cells(8).Value = Lettore.Item("NoteDestinazione")
                If Not IsDBNull(Lettore.Item("Predefinita")) Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = Lettore.Item("Predefinita")
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(10).Value = 0
                End If
                If Not IsDBNull(Lettore.Item("ZonaDestinazione")) Then
                    Griglia.Rows(Griglia.RowCount - 1).Cells(11).Value = Lettore.Item("ZonaDestinazione")
                Else
                    Griglia.Rows(Griglia.RowCount - 1).Cells(11).Value = ""
                End If
            Loop

            Griglia.Visible = True

        Else
            ' With no stored destinations, the fields are cleared and the grid is rebuilt empty
            ' through DimensionaGriglia.
            PulisciCampiDestinazione()
            DimensionaGriglia()
        End If
        Lettore.Close()
        Griglia.ClearSelection()
    End Sub
    Public Sub SalvaDestinazioni()
        Dim Comando As New OleDb.OleDbCommand
        ' Saving replaces the record's destinations completely: all are deleted, then each grid
        ' row is inserted. An empty grid therefore leaves the record with none.
        CancellaDestinazioni()
        For c = 0 To Griglia.RowCount - 1
            g_Comando = "INSERT INTO TabellaDestinazioniAnagrafica " & _
            "(IndiceAnagrafica, CodiceAnagrafica, RagioneSocialeDestinazione, IndirizzoDestinazione, CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, NoteDestinazione, Predefinita, ZonaDestinazione, CodiceDestinazione) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & Val(Indice.Text) & ", "
            ' The twelve OleDb positional markers are bound by order, not by name. The
            ' AddWithValue calls below must follow the column list exactly, which is why the
            ' destination code (cell 0) is added last.
            g_Comando = g_Comando & "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? "
            g_Comando = g_Comando & ")"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            ' The same command object is reused for every row, so the previous row's parameters
            ' are cleared first.
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("?", Codice.Text)
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(1).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(2).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(3).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(4).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(5).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(6).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(7).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(8).FormattedValue))
            ' The default flag is passed as the raw cell value (1 or 0, or whatever was loaded),
            ' while all other cells are sent as their displayed text.
            Comando.Parameters.AddWithValue("?", Griglia.Rows(c).Cells(10).Value)
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(11).FormattedValue))
            Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(c).Cells(0).FormattedValue))
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        Next
        ' Reloading makes the grid show the rows as stored and in table order, and clears any
        ' pending row selection.
        CaricaDestinazioni()
    End Sub
    Public Sub CancellaDestinazioni()
        Dim Comando As New OleDb.OleDbCommand
        g_Comando = "DELETE from TabellaDestinazioniAnagrafica where IndiceAnagrafica = " & Val(Indice.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub
    Private Sub RigaSelezionata_TextChanged(sender As System.Object, e As System.EventArgs) Handles RigaSelezionata.TextChanged
    End Sub
    ''' <summary>
    ''' Resets the default flag (cell 10) to 0 on every row except the one whose index is in
    ''' RigaSelezionata. With no row selected, all rows are reset.
    ''' </summary>
    Public Sub TogliAltrePredefinite()
        For c = 0 To Griglia.RowCount - 1
            If RigaSelezionata.Text <> "" Then
                If Val(RigaSelezionata.Text) <> c Then
                    Griglia.Rows(c).Cells(10).Value = 0
                End If
            Else
                Griglia.Rows(c).Cells(10).Value = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' The insert button's colour and the label-printing button follow whether a destination name
    ''' exists, matching the empty-name checks in InserisciDestinazione and
    ''' StampaFoglioAdesivoPerPacchi_Click.
    ''' </summary>
    Private Sub RagioneSocialeDestinazione_TextChanged(sender As System.Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        If RagioneSocialeDestinazione.Text = "" Then
            ' With no name, the button borrows Cancella's colour and visual style. Once a name is
            ' typed, it takes RagioneSociale's colour instead.
            InserisciDestinazione.BackColor = Cancella.BackColor
            InserisciDestinazione.UseVisualStyleBackColor = True
            StampaFoglioAdesivoPerPacchi.Enabled = False
        Else
            InserisciDestinazione.BackColor = RagioneSociale.BackColor
            StampaFoglioAdesivoPerPacchi.Enabled = True
        End If
    End Sub
End Class
