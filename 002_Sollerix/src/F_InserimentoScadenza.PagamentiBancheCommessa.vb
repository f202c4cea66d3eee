' Handles the payment, bank and commessa parts of the scadenza entry form: clicking a grid row
' loads a payment into the edit fields or flags it for deletion, and the paid total and remaining
' balance are summed from the grid rows. Rows in TabellaPagamentiScadenza carry RecordTemporaneo
' and RecordDaCancellare flags, so changes stay pending until the helper routines delete them or
' promote them and bind them to the scadenza index held in Indice. The combos are filled from the
' shared VPagamenti and VBanche arrays and from TabellaCommesse. The guard flags
' NonCaricareCodicePagamento, NonAggiornareCommessa and NonAggiornareAnagrafica stop code-driven
' text changes from re-running their handlers, and nearly every user edit sets the shared
' Modificato flag.
Partial Public Class F_InserimentoScadenza
    Inherits System.Windows.Forms.Form

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    ' PUBBLICHE/PRIVATE OGGETTI DEL FORM

    ' Variabili x gestione form

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'EVENTI GRIGLIA

    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click
        ' Any runtime error in this handler, such as a missing current row or an unparsable date,
        ' is skipped, so a failed click simply leaves the fields partly filled.
        On Error Resume Next

        ' The handler needs a selected row and a grid that has real columns; a grid holding only a
        ' placeholder column has ColumnCount 1 and is ignored.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub
        ' Grid columns are read by position: 0 is the payment index, 2 the date, 3 the description
        ' and 4 the amount, so any change to the grid layout must keep this order.
        IndicePagamento.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        DataPagamento.Text = FormatDateTime(Griglia.Rows(Griglia.CurrentRow.Index).Cells(2).FormattedValue, DateFormat.ShortDate)
        DescrizionePagamento.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(3).FormattedValue
        ImportoPagamento.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(4).FormattedValue

        ' Column 5 acts as the delete column. A click there first loads the row into the fields,
        ' because CancellaPagamento reads the index back from IndicePagamento.Text.
        Dim punto As Point
        punto = Me.Griglia.CurrentCellAddress
        If punto.X = 5 Then CancellaPagamento()

        On Error GoTo 0
    End Sub
    Private Sub Griglia_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Griglia_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' This shows the hand cursor only over column 5, the same column that Griglia_Click treats
        ' as a delete request.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress
        Dim Codice As Short

        Codice = Asc(e.KeyChar)
        ' Character code 27 is Escape, which clears the payment edit fields and so drops the
        ' current row selection.
        If Codice = 27 Then PulisciCampiPagamenti()
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    ' FUNZIONI GESTIONE PAGAMENTI

    Function CalcolaResiduoDaPagare() As Double
        ' Funzione che calcola l'ammontare del denaro da pagare diminuito del denaro pagato
        Dim Residuo As Double
        ' If both boxes were checked, Dare would win because it is tested last. If neither is
        ' checked, the result stays 0. Example: Avere 500 with 200 already paid gives a residue of
        ' 300.
        If AbilitaAvere.Checked Then
            Residuo = (ConvertiInNumero(Avere.Text) - CalcolaTotalePagato())
        End If
        If AbilitaDare.Checked Then
            Residuo = (ConvertiInNumero(Dare.Text) - CalcolaTotalePagato())
        End If
        CalcolaResiduoDaPagare = Residuo
    End Function
    Function CalcolaTotalePagato() As Double
        ' Calcola la somma pagata tenendo conto anche dei pagamenti altrui
        Dim TotalePagato As Double
        Dim IndiceRiga As Integer

        TotalePagato = 0
        ' The loop sums column 4 of every grid row. While a payment is being edited, which means
        ' IndicePagamento is non-zero, that row's own amount is left out so that its new value can
        ' replace it. Example: rows of 100, 50 and 30 with the 50 row loaded give a total of 130.
        For IndiceRiga = 0 To (Griglia.RowCount - 1)
            If Val(IndicePagamento.Text) = 0 Or _
            Val(IndicePagamento.Text) <> Val(Griglia.Rows(IndiceRiga).Cells(0).Value) Then
                TotalePagato = TotalePagato + ConvertiInNumero(Griglia.Rows(IndiceRiga).Cells(4).Value)
            End If
        Next
        CalcolaTotalePagato = TotalePagato
    End Function

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    ' FUNZIONI GESTIONE SCADENZA

    Public Sub AbilitaDisabilitaDareAvere(ByVal CosaFare As String)
        ' The two modes are exclusive. Exactly one of Dare or Avere stays enabled, together with
        ' its label, and any other value of CosaFare changes only the TabStop settings below.
        If CosaFare = "Abilita Dare" Then
            AbilitaAvere.Checked = False
            AbilitaDare.Checked = True
            Dare.Enabled = True
            Avere.Enabled = False
            Me.Label7.Enabled = True
            Me.Label9.Enabled = False
        End If
        If CosaFare = "Abilita Avere" Then
            AbilitaAvere.Checked = True
            AbilitaDare.Checked = False
            Dare.Enabled = False
            Avere.Enabled = True
            Me.Label7.Enabled = False
            Me.Label9.Enabled = True
        End If
        ' The two toggles are taken out of the tab order in both modes.
        AbilitaDare.TabStop = False
        AbilitaAvere.TabStop = False
    End Sub
    Private Sub AbilitaAvere_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbilitaAvere.MouseUp
        AbilitaDisabilitaDareAvere("Abilita Avere")
        ' The other amount is cleared so that only the active side holds a value before the
        ' residue is recalculated.
        Dare.Text = ""
        AggiornaResiduoETotalePagato()
    End Sub
    Private Sub AbilitaDare_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbilitaDare.MouseUp
        AbilitaDisabilitaDareAvere("Abilita Dare")
        ' This mirrors AbilitaAvere_MouseUp: Avere is emptied so that only Dare contributes to the
        ' residue.
        Avere.Text = ""
        AggiornaResiduoETotalePagato()
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    ' FUNZIONI GESTIONE PAGAMENTI SCADENZE

    Public Sub CancellaPagamentiTemporanei()
        ' Svuota la tabella dei paganenti scadenza dai record temporanei
        Dim Comando As New OleDb.OleDbCommand

        ' Rows still marked temporary are removed outright, so any payments added but never
        ' promoted are discarded.
        g_Comando = "DELETE from TabellaPagamentiScadenza where RecordTemporaneo = 1"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub
    Public Sub CancellaPagamentiDaCancellare()
        ' Svuota la tabella dei paganenti scadenza dai record da cancellare
        Dim Comando As New OleDb.OleDbCommand

        ' Rows that CancellaPagamento flagged are physically deleted here.
        g_Comando = "DELETE from TabellaPagamentiScadenza where RecordDaCancellare = 1"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub
    Public Sub ImpostaPagamentiTemporaneiComeDefinitivi()
        ' Imposta gli eventuali record presenti in modificato come definitivi
        Dim Comando As New OleDb.OleDbCommand
        Dim DR As OleDb.OleDbDataReader

        ' The SELECT only checks whether any temporary rows exist. When rows are found, g_Comando
        ' is replaced with the UPDATE before it is executed below.
        g_Comando = "Select Indice from TabellaPagamentiScadenza where RecordTemporaneo = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DR = Comando.ExecuteReader
        If DR.HasRows Then
            g_Comando = "UPDATE TabellaPagamentiScadenza SET "
            ' Every promoted row is attached to the scadenza whose index is in Indice.Text, so
            ' that field must already hold the saved index. If it is empty, Val gives 0 and the
            ' rows are bound to index 0.
            g_Comando = g_Comando & "IndiceAssociatoScadenza = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "RecordTemporaneo = 0, "
            g_Comando = g_Comando & "RecordDaCancellare = 0 "
            g_Comando = g_Comando & "WHERE RecordTemporaneo = 1 "
        End If
        DR.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub
    Public Sub ImpostaPagamentiDaCancellareComeDefinitivi()
        ' Imposta gli eventuali record presenti in modificato come definitivi
        Dim Comando As New OleDb.OleDbCommand
        Dim DR As OleDb.OleDbDataReader

        ' Rows flagged for deletion are restored rather than removed: both flags are cleared and
        ' the rows are re-bound to the current Indice. This leaves them as permanent rows again.
        g_Comando = "Select Indice from TabellaPagamentiScadenza where RecordDaCancellare = 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DR = Comando.ExecuteReader
        If DR.HasRows Then
            g_Comando = "UPDATE TabellaPagamentiScadenza SET "
            g_Comando = g_Comando & "IndiceAssociatoScadenza = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "RecordTemporaneo = 0, "
            g_Comando = g_Comando & "RecordDaCancellare = 0 "
            g_Comando = g_Comando & "WHERE RecordDaCancellare = 1 "
        End If
        DR.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub
    Public Sub AggiornaSituazioneRecordPagamenti()
        ' The order matters. Flagged rows are deleted first, then the remaining temporary rows
        ' become permanent, so a row flagged during this session is not promoted.
        CancellaPagamentiDaCancellare()
        ImpostaPagamentiTemporaneiComeDefinitivi()
    End Sub
    Public Sub CancellaPagamento()
        ' Cancella in modo logico un pgamento effettuato
        Dim Comando As New OleDb.OleDbCommand
        Dim Comando2 As New OleDb.OleDbCommand
        Dim DR As OleDb.OleDbDataReader

        ' A payment must first be loaded from the grid. Answering No to the confirmation also
        ' clears the loaded payment.
        If Val(IndicePagamento.Text) = 0 Then
            MsgBox("Attenzione selezionare la scadenza da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Attenzione cancellare la scadenza selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            PulisciCampiPagamenti()
            Exit Sub
        End If

        ' Deletion is logical. The row's existence is checked, then it is only flagged
        ' RecordDaCancellare = 1 and its temporary flag is cleared, so a later flush can remove it
        ' or restore it.
        g_Comando = "Select Indice from TabellaPagamentiScadenza where indice = " & Val(IndicePagamento.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DR = Comando.ExecuteReader
        If DR.HasRows Then
            g_Comando = "UPDATE TabellaPagamentiScadenza SET "
            g_Comando = g_Comando & "IndiceAssociatoScadenza = " & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "RecordTemporaneo = 0, "
            g_Comando = g_Comando & "RecordDaCancellare = 1 "
            g_Comando = g_Comando & "WHERE indice = " & Val(IndicePagamento.Text)
            ' A separate command object runs the UPDATE while the reader DR is still open on the
            ' first command.
            Comando2.CommandText = g_Comando
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()
        End If
        DR.Close()

        ' After the grid is refreshed and the fields are cleared, Modificato marks the form as
        ' changed, because the deletion is still pending.
        AggiornaGrigliaPagamenti()
        PulisciCampiPagamenti()

        Modificato = True
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'EVENTI TEXT BOX

    Private Sub DataSaldo_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles DataSaldo.TextChanged
        Modificato = True
    End Sub
    Private Sub Campo1_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        Modificato = True
    End Sub
    Private Sub Campo2_TextChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        Modificato = True
    End Sub
    Private Sub Dare_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dare.KeyUp
        AggiornaResiduoETotalePagato()
    End Sub
    Private Sub Dare_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dare.TextChanged
        Modificato = True
    End Sub
    Private Sub Avere_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Avere.KeyUp
        AggiornaResiduoETotalePagato()
    End Sub
    Private Sub Avere_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Avere.TextChanged
        Modificato = True
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'EVENTI RADIO BUTTONS

    Private Sub Insoluta_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Insoluta.MouseUp
        AggiornaResiduoETotalePagato()
        DataSaldo.Enabled = False
        DataSaldo.Text = ""
        Modificato = True
    End Sub
    Private Sub Saldata_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Saldata.MouseUp
        AggiornaResiduoETotalePagato()
        DataSaldo.Enabled = True
        DataSaldo.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)
        Modificato = True
    End Sub
    Private Sub Aperta_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Aperta.MouseUp
        AggiornaResiduoETotalePagato()
        DataSaldo.Enabled = False
        DataSaldo.Text = ""
        Modificato = True
    End Sub
    Private Sub Visibile_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Visibile.MouseUp
        Modificato = True
    End Sub
    Private Sub Nascosta_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Nascosta.MouseUp
        Modificato = True
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'EVENTI COBOBOX

    Private Sub Pagamento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.SelectedIndexChanged
        ' NonCaricareCodicePagamento lets callers fill the combo without triggering the code
        ' lookup.
        If NonCaricareCodicePagamento = True Then
            Exit Sub
        End If
        CaricaCodicePagamento()
    End Sub

    Public Sub CaricaCodicePagamento()
        ' Carica il codice del pagamento
        Dim Indice As Integer
        On Error Resume Next

        ' VPagamenti is scanned from row 1 and the scan stops at the first row with an empty
        ' column 1, so the used rows must be contiguous. A case-insensitive match on column 3
        ' copies column 2 into CodicePagamento. Reaching an empty row clears the code. If all 100
        ' rows are used and none matches, the code is left unchanged.
        For Indice = 1 To 100
            If VPagamenti(Indice, 1) <> "" Then
                If UCase(VPagamenti(Indice, 3)) = UCase(ConvertiInStringa(Pagamento.Text)) Then
                    CodicePagamento.Text = VPagamenti(Indice, 2)
                    Exit For
                End If
            Else
                CodicePagamento.Text = ""
                Exit For
            End If
        Next
        On Error GoTo 0
    End Sub
    Public Sub CaricaCodiciBanche()
        ' Carica nella combo il codice della banca
        Dim Indice As Integer
        Dim PosDS As Long
        Dim LunDS As Long

        ' The caret position and selection length are saved and restored around Items.Clear so
        ' that the text being typed in the editable combo keeps its selection.
        PosDS = CodiceBanca.SelectionStart
        LunDS = CodiceBanca.SelectionLength
        CodiceBanca.Items.Clear()
        CodiceBanca.SelectionStart = PosDS
        CodiceBanca.SelectionLength = LunDS
        ' Only column 1 (the code) of up to 20 contiguous VBanche rows is listed, and filling
        ' stops at the first empty code.
        For Indice = 1 To 20
            If VBanche(Indice, 1) <> "" Then
                CodiceBanca.Items.Add(VBanche(Indice, 1))
            Else
                Exit For
            End If
        Next
    End Sub
    Private Sub CodiceBancaa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceBanca.SelectedIndexChanged
        CaricaDatiBancaDaCodice()
    End Sub
    Public Sub CaricaDatiBancaDaCodice()
        ' Carica la riga della griglia a seguito della selezione dell'indice
        Dim Indice As Integer

        ' The combo text is matched case-insensitively against the codes and rewritten in the
        ' stored casing, with column 2 copied into Banca. Hitting an empty row before any match
        ' clears both fields.
        For Indice = 1 To 20
            If VBanche(Indice, 1) <> "" Then
                If UCase(VBanche(Indice, 1)) = UCase(ConvertiInStringa(CodiceBanca.Text)) Then
                    CodiceBanca.Text = VBanche(Indice, 1)
                    Banca.Text = VBanche(Indice, 2)
                    Exit For
                End If
            Else
                CodiceBanca.Text = ""
                Banca.Text = ""
                Exit For
            End If
        Next
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'CARICAMENTO COMBO

    Public Sub CaricaPagamenti()
        ' Carica nella combo il pagamento associato al soggetto
        Dim Indice As Integer
        On Error Resume Next

        ' Setting Pagamento.Text here also runs Pagamento_TextChanged, which sets Modificato.
        Pagamento.Text = ""
        Pagamento.Items.Clear()
        CodicePagamento.Text = ""
        For Indice = 1 To 100
            If VPagamenti(Indice, 1) <> "" Then
                Pagamento.Items.Add(VPagamenti(Indice, 3))
            Else
                Exit For
            End If
        Next
        On Error GoTo 0
    End Sub
    Public Sub CaricaMetodiDiPagamento()
        ' Carica nella combo il metodo di pagamento
        Dim Indice As Integer
        MetodoDiPagamento.Items.Clear()
        For Indice = 1 To 100
            If VPagamenti(Indice, 1) <> "" Then
                ' Only VPagamenti rows whose column 5 is 1 and column 6 is 0 are offered as
                ' payment methods. Both columns are read through Val, so empty entries count as 0.
                If Val(VPagamenti(Indice, 5)) = 1 And Val(VPagamenti(Indice, 6)) = 0 Then
                    MetodoDiPagamento.Items.Add(VPagamenti(Indice, 3))
                End If
            Else
                Exit For
            End If
        Next
    End Sub

    Private Sub MetodoDiPagamento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MetodoDiPagamento.TextChanged
        Modificato = True
    End Sub

    Public Sub CaricaComboCommesse()
        ' Carica la combo
        Dim Comando As New OleDb.OleDbCommand
        Dim DR As OleDb.OleDbDataReader

        On Error Resume Next

        ' The two combos are filled in parallel with an empty entry at position 0, so item i of
        ' DescrizioneCommessa always matches item i of IndiceCommessa. The selection handler
        ' relies on this.
        DescrizioneCommessa.Text = ""
        DescrizioneCommessa.Items.Clear()
        DescrizioneCommessa.Items.Add("")
        IndiceCommessa.Text = ""
        IndiceCommessa.Items.Clear()
        IndiceCommessa.Items.Add("")

        ' Only rows with attiva = 1 are listed, sorted by description.
        g_Comando = "Select Indice, Descrizione" & _
        " FROM TabellaCommesse WHERE attiva = 1 order by Descrizione "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DR = Comando.ExecuteReader
        If DR.HasRows Then
            Do While DR.Read
                IndiceCommessa.Items.Add(DR("Indice"))
                DescrizioneCommessa.Items.Add(DR("Descrizione"))
            Loop
        End If
        DR.Close()

        On Error GoTo 0
    End Sub
    'ComboBox x le commesse
    Private Sub DescrizioneCommessa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneCommessa.SelectedIndexChanged

        On Error Resume Next

        ' This handler is skipped while CaricaDatiCommessa writes the description itself, which
        ' avoids a second load.
        If NonAggiornareCommessa Then Exit Sub

        ' The commessa index is taken from the parallel combo at the same position. Selecting the
        ' empty first entry gives index "", which loads nothing, so the fields are cleared.
        IndiceCommessa.Text = IndiceCommessa.Items(DescrizioneCommessa.SelectedIndex)
        Me.Cursor = Cursors.WaitCursor
        CaricaDatiCommessa("Indice")
        Me.Cursor = Cursors.Default

        ' Only for a cloud archive that is not a local SQL archive, DropDownStyle is switched to
        ' Simple and back, with DoEvents between the two, to rebuild the combo's display after the
        ' load.
        If g_ArchivioinCloud And g_ArchivioSQLLocale = False Then
            Me.DescrizioneCommessa.DropDownStyle = ComboBoxStyle.Simple
            Application.DoEvents()
            Me.DescrizioneCommessa.DropDownStyle = ComboBoxStyle.DropDown
        End If

        On Error GoTo 0
    End Sub
    Private Sub ResetCampiCommessa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCampiCommessa.Click
        PulisciCampiCommessa()
        CodiceCommessa.Focus()
    End Sub
    Public Sub CaricaDatiCommessa(ByVal Tramite As String)
        ' Carica i dati della commessa
        Dim Comando As New OleDb.OleDbCommand
        Dim DR As OleDb.OleDbDataReader

        ' Lookup by index puts Val's number directly into the SQL. Lookup by code passes the typed
        ' text as a positional OleDb parameter bound to the ? placeholder. Any other Tramite value
        ' leaves g_Comando as it was before.
        Select Case Tramite
            Case "Indice"
                g_Comando = " select * from TabellaCommesse where indice = " & Val(IndiceCommessa.Text) & " "
            Case "Codice"
                g_Comando = " select * from TabellaCommesse where Codice = ? "
                Comando.Parameters.AddWithValue("@Codice", ConvertiInStringa(CodiceCommessa.Text))
        End Select

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DR = Comando.ExecuteReader
        If DR.HasRows Then
            DR.Read()

            ' Only the first matching row is used. NonAggiornareCommessa is set around the
            ' description write so that DescrizioneCommessa_SelectedIndexChanged does not reload
            ' the record. A miss clears all commessa fields.
            IndiceCommessa.Text = DR("Indice")
            CodiceCommessa.Text = DR("Codice")
            NonAggiornareCommessa = True
            DescrizioneCommessa.Text = DR("Descrizione").ToString()
            NonAggiornareCommessa = False
            AnnotazioniCommessa.Text = DR("Annotazioni").ToString()
        Else
            PulisciCampiCommessa()
        End If
        DR.Close()
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'EVENTI TEXT BOX COMMESSA
    Private Sub CodiceCommessa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCommessa.KeyPress
        Dim Carattere As Short
        Dim CarattereK As Integer

        Carattere = Asc(e.KeyChar)
        ' Code 13 is Enter, which moves focus to the description combo. The last line leaves Enter
        ' marked as handled, because Keys.Enter is also 13, and lets every other key through.
        If Carattere = 13 Then
            e.Handled = True
            DescrizioneCommessa.Focus()
        End If
        CarattereK = Convert.ToInt32(e.KeyChar)
        e.Handled = (CarattereK = Keys.Enter)
    End Sub
    Private Sub CodiceCommessa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceCommessa.LostFocus
        ' A lookup by code runs only when no commessa index is already loaded, so leaving the
        ' field after choosing from the combo does not reload the record.
        If Val(IndiceCommessa.Text) = 0 Then CaricaDatiCommessa("Codice")
    End Sub
    Private Sub CodiceCommessa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceCommessa.TextChanged
        Modificato = True
    End Sub
    Private Sub DescrizioneCommessa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneCommessa.TextChanged
        Modificato = True
    End Sub
    Private Sub AnnotazioniCommessa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnnotazioniCommessa.TextChanged
        Modificato = True
    End Sub

    '_________________________________________________________________________________________________________________
    '_________________________________________________________________________________________________________________
    'EVENTI TEXT BOX DELLA SCADENZA E FORMATTAZIONE TESTO

    Private Sub Indice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        ' The index is shown in the label and the caption only when it is non-zero. For example,
        ' Indice "42" gives the caption "Inserimento / Modifica Scadenza   -   ID: 42".
        If Val(Indice.Text) <> 0 Then
            LabelIndice.Text = "ID: " & Val(Indice.Text)
            Me.Text = "Inserimento / Modifica Scadenza" & "   -   " & "ID: " & Val(Indice.Text)
        Else
            LabelIndice.Text = ""
            Me.Text = "Inserimento / Modifica Scadenza"
        End If
    End Sub
    Private Sub LabelDataScadenza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDataScadenza.Click
        ' Serve per aprire il calendario
        On Error Resume Next
        ' The calendar exchanges its value through the global g_DataSelezionata, which is seeded
        ' with the current date. An empty value after the dialog closes leaves Data unchanged.
        g_DataSelezionata = Data.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Data.Text = g_DataSelezionata
        End If
        Data.Focus()
        On Error GoTo 0
    End Sub
    Private Sub Data_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.GotFocus
        ' LabelDataScadenza works as a placeholder over the empty field: it is hidden while the
        ' field has focus or text, and shown again when the field is empty and unfocused.
        LabelDataScadenza.Visible = False
        If Data.Text <> "" Then Data.SelectAll()
    End Sub
    Private Sub Data_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.LostFocus
        If Data.Text = "" Then
            LabelDataScadenza.Visible = True
        Else
            LabelDataScadenza.Visible = False
        End If
        ' The text is normalised by ConvertiInData, and anything that IsDateCris then rejects is
        ' erased, so the field holds either a valid date or nothing.
        Data.Text = ConvertiInData(Data.Text)
        If IsDateCris(Data.Text) = False Then Data.Text = ""
    End Sub
    Private Sub Data_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.TextChanged
        If Data.Text = "" And Data.Focused = False Then
            LabelDataScadenza.Visible = True
        Else
            LabelDataScadenza.Visible = False
        End If
        Modificato = True
    End Sub
    Private Sub LabelAnagrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelAnagrafica.Click
        ' The same placeholder pattern repeats for Anagrafica, Descrizione, Riferimento and
        ' Pagamento: clicking the label gives focus to its field, focus selects existing text, and
        ' the label is shown only when the field is empty and unfocused.
        LabelAnagrafica.Visible = False
        Anagrafica.Focus()
    End Sub
    Private Sub Anagrafica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anagrafica.GotFocus
        LabelAnagrafica.Visible = False
        If Anagrafica.Text <> "" Then
            Anagrafica.SelectAll()
        End If
    End Sub
    Private Sub Anagrafica_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anagrafica.LostFocus
        If Anagrafica.Text = "" Then
            LabelAnagrafica.Visible = True
        Else
            LabelAnagrafica.Visible = False
        End If
    End Sub
    Private Sub Anagrafica_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anagrafica.TextChanged
        If Anagrafica.Text = "" And Anagrafica.Focused = False Then
            LabelAnagrafica.Visible = True
        Else
            LabelAnagrafica.Visible = False
        End If
        ' The placeholder is updated even during code-driven writes. Only manual typing clears
        ' IndiceAnagrafica, so an edited name is no longer tied to the previously selected record.
        If NonAggiornareAnagrafica = True Then
            Exit Sub
        End If
        IndiceAnagrafica.Text = ""
        Modificato = True
    End Sub
    Private Sub LabelDescrizione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDescrizione.Click
        LabelDescrizione.Visible = False
        Descrizione.Focus()
    End Sub
    Private Sub Descrizione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.GotFocus
        LabelDescrizione.Visible = False
        If Descrizione.Text <> "" Then
            Descrizione.SelectAll()
        End If
    End Sub
    Private Sub Descrizione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.LostFocus
        If Descrizione.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub
    Private Sub Descrizione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Descrizione.TextChanged
        If Descrizione.Text = "" And Descrizione.Focused = False Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
        Modificato = True
    End Sub
    Private Sub LabelRiferimento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelRiferimento.Click
        LabelRiferimento.Visible = False
        Riferimento.Focus()
    End Sub
    Private Sub Riferimento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Riferimento.GotFocus
        LabelRiferimento.Visible = False
        If Riferimento.Text <> "" Then
            Riferimento.SelectAll()
        End If
    End Sub
    Private Sub Riferimento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Riferimento.LostFocus
        If Riferimento.Text = "" Then
            LabelRiferimento.Visible = True
        Else
            LabelRiferimento.Visible = False
        End If
    End Sub
    Private Sub Riferimento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Riferimento.TextChanged
        If Riferimento.Text = "" And Riferimento.Focused = False Then
            LabelRiferimento.Visible = True
        Else
            LabelRiferimento.Visible = False
        End If
        Modificato = True
    End Sub
    Private Sub LabelPagamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPagamento.Click
        LabelPagamento.Visible = False
        Pagamento.Focus()
    End Sub
    Private Sub Pagamento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.GotFocus
        LabelPagamento.Visible = False
        If Pagamento.Text <> "" Then
            Pagamento.SelectAll()
        End If
    End Sub
    Private Sub Pagamento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.LostFocus
        If Pagamento.Text = "" Then
            LabelPagamento.Visible = True
        Else
            LabelPagamento.Visible = False
        End If
    End Sub
    Private Sub Pagamento_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.TextChanged
        If Pagamento.Text = "" And Pagamento.Focused = False Then
            LabelPagamento.Visible = True
        Else
            LabelPagamento.Visible = False
        End If
        Modificato = True
    End Sub
    Private Sub CodiceBanca_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceBanca.GotFocus
        If CodiceBanca.Text <> "" Then
            CodiceBanca.SelectAll()
        End If
    End Sub
    Private Sub CodiceBanca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceBanca.TextChanged
        Modificato = True
    End Sub
    Private Sub Banca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Banca.KeyPress
        Dim Carattere As Short
        Dim CarattereK As Integer

        Carattere = Asc(e.KeyChar)
        ' Enter is swallowed so that it inserts nothing in the bank field. The final assignment
        ' gives the same result, since Keys.Enter is also 13, and other keys pass through.
        If Carattere = 13 Then e.Handled = True
        CarattereK = Convert.ToInt32(e.KeyChar)
        e.Handled = (CarattereK = Keys.Enter)
    End Sub
    Private Sub BancaFornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BancaFornitore.KeyPress
        Dim Carattere As Short
        Dim CarattereK As Integer

        Carattere = Asc(e.KeyChar)
        ' Enter is suppressed exactly as in Banca_KeyPress.
        If Carattere = 13 Then e.Handled = True
        CarattereK = Convert.ToInt32(e.KeyChar)
        e.Handled = (CarattereK = Keys.Enter)
    End Sub
    Private Sub IBANFornitore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IBANFornitore.KeyPress
        Dim Carattere As Short
        Dim CarattereK As Integer

        Carattere = Asc(e.KeyChar)
        ' Enter is suppressed exactly as in Banca_KeyPress.
        If Carattere = 13 Then e.Handled = True
        CarattereK = Convert.ToInt32(e.KeyChar)
        e.Handled = (CarattereK = Keys.Enter)
    End Sub

End Class
