' Saves one payment due item to TabellaScadenze, then books its settlement and cash-book movements
' and refreshes shared state. Inserisci_Click first selects the row by Indice: if found it builds
' an UPDATE, otherwise an INSERT, in both cases with positional ? parameters interleaved with
' literal values. After the write it fetches the new key, adds a payment when the item is marked
' settled, rebuilds the Prima Nota movements from the grid's payment rows, resets the g_ scadenza
' globals and closes. The visible Anagrafica combo and the IndiceAnagrafica combo are filled row
' by row in parallel, so the same index links a name to its key.
Imports System.Data.OleDb

Partial Public Class F_InserimentoScadenza
    Inherits Form

    ''' <summary>
    ''' The select reader opened below stays open until IndiceDocumentoAssociato has been read from
    ''' it, and is closed before the write command runs on the same connection.
    ''' </summary>
    Sub Inserisci_Click(sender As Object, e As EventArgs) Handles Inserisci.Click
        Dim Comando As New OleDbCommand
        Dim ComandoScrittura As New OleDbCommand
        Dim RecordSet As OleDbDataReader
        Dim IndiceDocumentoAssociato As Long
        Dim ConLinea As String
        Dim ConLineaPrimaNota As String
        Dim IpotesiCambiata As Boolean = False
        Dim CreatoNuovoRecord As Boolean
        Dim TipoImportoModificato As String
        Dim Riga As Integer
        Dim ImportoModificato As Double

        ' Validation exits before any database work, so a rejected entry writes nothing.
        If Not IsDateCris(Data.Text) Then
            MsgBox("Attenzione, inserire una data!", MsgBoxStyle.Critical)
            Data.Focus()
            Exit Sub
        End If

        ' Only both sides being zero is rejected; one non-zero side of Dare or Avere is enough.
        If ConvertiInNumero(Dare.Text) = 0 And ConvertiInNumero(Avere.Text) = 0 Then
            MsgBox("Attenzione, inserire l'importo della scadenza!", MsgBoxStyle.Critical)
            ' If both boxes are checked, Dare gets the focus because its line runs last.
            If AbilitaAvere.Checked Then Avere.Focus()
            If AbilitaDare.Checked Then Dare.Focus()
            Exit Sub

        End If

        Me.Cursor = Cursors.WaitCursor

        ' When both boxes are checked, the Dare amount overwrites the Avere one;
        ' TipoImportoModificato is "Dare" whenever Avere is unchecked. Both values feed the
        ' settlement payment and the log text.
        If AbilitaAvere.Checked Then ImportoModificato = ConvertiInNumero(Avere.Text)
        If AbilitaDare.Checked Then ImportoModificato = ConvertiInNumero(Dare.Text)
        If AbilitaAvere.Checked Then TipoImportoModificato = "Avere" Else TipoImportoModificato = "Dare"

        '/// --- Aggiorno o inserisco la riga nel DB

        g_Comando = "Select Indice, IndiceDocumentoAssociato from TabellaScadenze where indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' Whether this select returns a row decides between UPDATE and INSERT. Val turns an empty
        ' or non-numeric Indice into 0.
        RecordSet = Comando.ExecuteReader
        If RecordSet.HasRows Then
            RecordSet.Read()

            '/// --- Aggiorno
            g_Comando = "UPDATE TabellaScadenze SET "
            g_Comando += "Data = '" & DateValue(Data.Text) & "', "
            g_Comando += "IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & ", "
            ' OleDb parameters are positional: each AddWithValue must be added in the same order
            ' as its ? in the text, and the names given are not used for matching.
            g_Comando += "Anagrafica = ?, "
            ComandoScrittura.Parameters.AddWithValue("@Anagrafica", Anagrafica.Text)
            g_Comando += "Descrizione255 = ?, "
            ComandoScrittura.Parameters.AddWithValue("@Descrizione255", Descrizione.Text)
            g_Comando += "Riferimento = ?, "
            ComandoScrittura.Parameters.AddWithValue("@Riferimento", Riferimento.Text)
            g_Comando += "CodicePagamento = ?, "
            ComandoScrittura.Parameters.AddWithValue("@CodicePagamento", CodicePagamento.Text)
            g_Comando += "Pagamento = ?, "
            ComandoScrittura.Parameters.AddWithValue("@Pagamento", Pagamento.Text)
            g_Comando += "CodiceBanca = ?, "
            ComandoScrittura.Parameters.AddWithValue("@CodiceBanca", CodiceBanca.Text)
            g_Comando += "Banca = ?, "
            ComandoScrittura.Parameters.AddWithValue("@Banca", Banca.Text)
            ' Zero amounts are stored as NULL rather than 0. Str always uses a dot as decimal
            ' separator, e.g. 12.5 becomes " 12.5", so the literal stays valid SQL in any regional
            ' setting.
            If ConvertiInNumero(Dare.Text) = 0 Then
                g_Comando += "Dare = null, "
            Else
                g_Comando += "Dare = " & Str(ConvertiInNumero((Dare.Text))) & ", "
            End If
            If ConvertiInNumero(Avere.Text) = 0 Then
                g_Comando += "Avere = null, "
            Else
                g_Comando += "Avere = " & Str(ConvertiInNumero((Avere.Text))) & ", "
            End If
            If ConvertiInNumero(Residuo.Text) = 0 Then
                g_Comando += "ResiduoDaPagare = null, "
            Else
                g_Comando += "ResiduoDaPagare = " & Str(ConvertiInNumero((Residuo.Text))) & ", "
            End If
            If ConvertiInNumero(Pagato.Text) = 0 Then
                g_Comando += "TotaleImportoPagato = null, "
            Else
                g_Comando += "TotaleImportoPagato = " & Str(ConvertiInNumero((Pagato.Text))) & ", "
            End If

            ' Boolean.GetHashCode yields 1 for True and 0 for False, so each flag is written as 1
            ' or 0.
            g_Comando += "Aperta = " & Aperta.Checked.GetHashCode & ", "
            g_Comando += "Saldata = " & Saldata.Checked.GetHashCode & ", "
            g_Comando += "Insoluta = " & Insoluta.Checked.GetHashCode & ", "
            g_Comando += "Visibile = " & Visibile.Checked.GetHashCode & ", "
            g_Comando += "Nascosta = " & Nascosta.Checked.GetHashCode & ", "
            g_Comando += "NoteInterneScadenza = ?,"
            ' Notes are cut to their first 255 characters, then trimmed.
            ComandoScrittura.Parameters.AddWithValue("@NoteInterneScadenza", Trim(Mid(Note.Text, 1, 255)))
            g_Comando += "MetodoDiPagamento = ?, "
            ComandoScrittura.Parameters.AddWithValue("@MetodoDiPagamento", MetodoDiPagamento.Text)

            ' With no positive commessa index, both commessa columns are cleared and no parameter
            ' is added, so the parameter list stays aligned with the ? marks in either branch.
            If Val(IndiceCommessa.Text) > 0 Then
                g_Comando += "IndiceCommessa = " & Val(IndiceCommessa.Text) & ", "
                g_Comando += "CodiceCommessa = ?, "
                ComandoScrittura.Parameters.AddWithValue("@CodiceCommessa", CodiceCommessa.Text)
            Else
                g_Comando += "IndiceCommessa = Null, "
                g_Comando += "CodiceCommessa = '', "
            End If

            g_Comando += "BancaFornitore = ?, "
            ComandoScrittura.Parameters.AddWithValue("@BancaFornitore", BancaFornitore.Text)
            ' Last SET item, so it has no trailing comma before WHERE.
            g_Comando += "IBANFornitore = ? "
            ComandoScrittura.Parameters.AddWithValue("@IBANFornitore", IBANFornitore.Text)

            g_Comando += "WHERE indice = " & Val(Indice.Text) & ""
            CreatoNuovoRecord = False
            ' IpotesiCambiata is set only on this update path; it later gates
            ' g_ModificataScadenzaCommessa.
            IpotesiCambiata = True

        Else
            '/// --- Inserisco
                g_Comando = "INSERT INTO TabellaScadenze (Data, IndiceAnagrafica, Anagrafica, Descrizione255, Riferimento, CodicePagamento, Pagamento, CodiceBanca, Banca, Dare, Avere, ResiduoDaPagare,  TotaleImportoPagato, Aperta, Saldata, Insoluta, Visibile, Nascosta, NoteInterneScadenza, EsigibilitaIva, RegistroIva, MetodoDiPagamento, IndiceCommessa, CodiceCommessa, BancaFornitore, IBANFornitore)"
                g_Comando += "VALUES ("
                g_Comando += "'" & DateValue(Data.Text) & "', "
                g_Comando += "" & Val(IndiceAnagrafica.Text) & ", "
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@Anagrafica", Anagrafica.Text)
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@Descrizione255", Descrizione.Text)
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@Riferimento", Riferimento.Text)
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@CodicePagamento", CodicePagamento.Text)
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@Pagamento", Pagamento.Text)
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@CodiceBanca", CodiceBanca.Text)
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@Banca", Banca.Text)
                If ConvertiInNumero(Dare.Text) = 0 Then
                    g_Comando += "null, "
                Else
                    g_Comando += "" & Str(ConvertiInNumero((Dare.Text))) & ", "
                End If
                If ConvertiInNumero(Avere.Text) = 0 Then
                    g_Comando += "null, "
                Else
                    g_Comando += "" & Str(ConvertiInNumero((Avere.Text))) & ", "
                End If
                If ConvertiInNumero(Residuo.Text) = 0 Then
                    g_Comando += "null, "
                Else
                    g_Comando += "" & Str(ConvertiInNumero((Residuo.Text))) & ", "
                End If
                If ConvertiInNumero(Pagato.Text) = 0 Then
                    g_Comando += "null, "
                Else
                    g_Comando += "" & Str(ConvertiInNumero((Pagato.Text))) & ", "
                End If
                g_Comando += "" & Aperta.Checked.GetHashCode & ", "
                g_Comando += "" & Saldata.Checked.GetHashCode & ", "
                g_Comando += "" & Insoluta.Checked.GetHashCode & ", "
                g_Comando += "" & Visibile.Checked.GetHashCode & ", "
                g_Comando += "" & Nascosta.Checked.GetHashCode & ", "
                g_Comando += "?,"
                ComandoScrittura.Parameters.AddWithValue("@NoteInterneScadenza", Trim(Mid(Note.Text, 1, 255)))
                ' EsigibilitaIva follows the global g_IvaPerCassa: 'Differita' when true,
                ' 'Immediata' otherwise.
                If g_IvaPerCassa Then
                    g_Comando += "'Differita',"
                Else
                    g_Comando += "'Immediata',"
                End If
                ' RegistroIva is 'Acquisto' when Dare is zero and 'Vendita' otherwise.
                If ConvertiInNumero(Dare.Text) = 0 Then
                    g_Comando += "'Acquisto', "
                Else
                    g_Comando += "'Vendita', "
                End If
                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@MetodoDiPagamento", MetodoDiPagamento.Text)

                If Val(IndiceCommessa.Text) > 0 Then
                    g_Comando += "" & Val(IndiceCommessa.Text) & ", "
                    g_Comando += "?, "
                    ComandoScrittura.Parameters.AddWithValue("@CodiceCommessa", CodiceCommessa.Text)
                Else
                    g_Comando += "Null, "
                    g_Comando += "'', "
                End If

                g_Comando += "?, "
                ComandoScrittura.Parameters.AddWithValue("@BancaFornitore", BancaFornitore.Text)
                g_Comando += "? "
                ComandoScrittura.Parameters.AddWithValue("@IBANFornitore", IBANFornitore.Text)

                g_Comando += ")"
                CreatoNuovoRecord = True
        End If


        ' For an update the linked document key is read from the still-open reader; for an insert
        ' IndiceDocumentoAssociato stays 0.
        If Not CreatoNuovoRecord Then

            '/// --- Se il record della scadenza modificato contiene il riferimento ad un documento, lo prendo
            If Not IsDBNull(RecordSet("IndiceDocumentoAssociato")) Then
                IndiceDocumentoAssociato = RecordSet("IndiceDocumentoAssociato")
            End If

        End If

        ' The reader is closed before the write command is executed on the same connection.
        RecordSet.Close()
        ComandoScrittura.CommandText = g_Comando
        ComandoScrittura.Connection = ConnessioneDB
        ComandoScrittura.ExecuteNonQuery()
        ComandoScrittura.Dispose()
        Comando.Dispose()

        If CreatoNuovoRecord Then
            '/// --- Prendo il numero della scadenza appena inserita
            g_Comando = "Select @@IDENTITY AS Indice"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            RecordSet = Comando.ExecuteReader
            If RecordSet.HasRows Then
                RecordSet.Read()
                ' The new key goes into Indice so the Prima Nota calls and later steps use the
                ' inserted row.
                Indice.Text = RecordSet!Indice
            End If
            RecordSet.Close()
        End If

        '/// --- Se la scadenza è saldata, registro il pagamento
        If Saldata.Checked Then
            ' With no payment rows, one payment for the whole amount is added; otherwise only the
            ' shortfall. Example: amount 1000 and grid total 600 give a payment of 400; a grid
            ' total of 1000 or more adds nothing.
            If Griglia.RowCount = 0 Then
                ' The payment date is DataSaldo when it holds a valid date, else today.
                If IsDateCris(DataSaldo.Text) Then
                    DataPagamento.Text = DataSaldo.Text
                Else
                    DataPagamento.Text = Now.Date
                End If

                If MetodoDiPagamento.Text <> "" Then
                    DescrizionePagamento.Text = "Saldo scadenza / " & MetodoDiPagamento.Text
                Else
                    DescrizionePagamento.Text = "Saldo scadenza"
                End If

                ImportoPagamento.Text = ImportoModificato
                ' The payment fields are filled first, then the payment insert handler is invoked
                ' directly.
                InserisciPagamento_Click("", AcceptButton)
            Else
                If ImportoModificato > PagamentiInseriti() Then
                    If IsDateCris(DataSaldo.Text) Then
                        DataPagamento.Text = DataSaldo.Text
                    Else
                        DataPagamento.Text = Now.Date
                    End If

                    If MetodoDiPagamento.Text <> "" Then
                        DescrizionePagamento.Text = "Saldo scadenza / " & MetodoDiPagamento.Text
                    Else
                        DescrizionePagamento.Text = "Saldo scadenza"
                    End If

                    ImportoPagamento.Text = ImportoModificato - PagamentiInseriti()
                    InserisciPagamento_Click("", AcceptButton)
                End If
            End If
        End If

        '///========================================================
        '/// --- Aggiorno la Prima Nota

        If Not g_DisabilitaCreazioneAutomaticaMovimenti Then

            ' Dare-side items are booked as "Uscite", all others as "Entrate".
            If AbilitaDare.Checked Then
                ConLineaPrimaNota = "Uscite"
            Else
                ConLineaPrimaNota = "Entrate"
            End If

            ' Runs before the loop below, which adds one movement per payment row of the grid.
            CancellaMovimentiInPrimaNota(Val(Indice.Text), 0)

            If Griglia.RowCount > 0 Then
                ' The account comes from the own-bank code; when that yields nothing, from the
                ' payment code.
                ConLinea = TrovaDatiBancaPropriaDaCodice(CodiceBanca.Text, "Conto")
                If ConLinea = "" Then ConLinea = TrovaDatiPagamentoDaCodice(CodicePagamento.Text, "Conto")
                For Riga = 0 To Griglia.RowCount - 1
                    ' Grid cell 2 gives the movement date, cell 3 is appended in parentheses to
                    ' Riferimento, and cell 4 is the amount.
                    InserisciMovimentoInPrimaNota(0, Val(Indice.Text), DateValue(Griglia.Rows(Riga).Cells(2).FormattedValue), ConLinea, Riferimento.Text & " (" & Griglia.Rows(Riga).Cells(3).FormattedValue & ")", CodicePagamento.Text, Anagrafica.Text, ConvertiInNumero((Griglia.Rows(Riga).Cells(4).FormattedValue)), ConLineaPrimaNota, NumeroRateDocumento(IndiceDocumentoAssociato), Int(ConvertiInNumero(Descrizione.Text)))
                Next
            End If
        End If

        AggiornaSituazioneRecordPagamenti()

        '/// --- Aggiorno le provvigioni maturate dell'agente se la scadenza è stata modificata
        If Not CreatoNuovoRecord Then AggiornaSituazioneProvvigioniMaturateAgente(Val(IndiceDocumento.Text))
        ' Other open forms are only flagged through globals here; they are not refreshed directly.
        If F_SituazioneCompletaPagamentiDocumenti.Visible Then g_AggiornaF_SituazionePagamentiDocumenti = True
        If F_Commessa.Visible And IpotesiCambiata Then g_ModificataScadenzaCommessa = True

        If Not g_DisabilitaLogOperazioni Then
            If CreatoNuovoRecord Then
                ' Example log text: "Inserita nuova scadenza manuale (Data: 10/03/2024 - Dare: €
                ' 250)".
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Inserita nuova scadenza manuale (Data: " & Data.Text & " - " & TipoImportoModificato & ": € " & ImportoModificato & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica scadenza (ID: " & Indice.Text & ")", False)
            End If
        End If

        '/// --- Resetto le variabili globali
        g_IndiceScadenza = 0
        ' The shared scadenza globals are cleared once the save has completed.
        g_DataScadenza = Nothing
        g_IndiceAnagraficaScadenza = 0
        g_AnagraficaScadenza = ""
        g_DescrizioneScadenza = ""
        g_RiferimentoScadenza = ""
        g_CodiceBancaScadenza = ""
        g_BancaScadenza = ""
        g_CodicePagamentoScadenza = ""
        g_PagamentoScadenza = ""
        g_DareScadenza = 0
        g_AvereScadenza = 0
        g_StatoScadenza = ""

        RegistrazioneCompletata = True
        Modificato = False
        Me.Cursor = Cursors.Default

        Me.Close()

    End Sub


    ''' <summary>
    ''' Adds up column 4 of every grid row, 0 for an empty grid, and rounds the total to
    ''' g_DecimaliValuta decimals through FormatNumber before it is converted back to Double.
    ''' </summary>
    Public Function PagamentiInseriti() As Double

        Dim Riga As Integer
        PagamentiInseriti = 0

        For Riga = 0 To Griglia.RowCount - 1
            PagamentiInseriti += ConvertiInNumero(Griglia.Rows(Riga).Cells(4).FormattedValue)
        Next

        PagamentiInseriti = FormatNumber(PagamentiInseriti, g_DecimaliValuta)

    End Function

    Private Sub Data_DoubleClick(sender As Object, e As EventArgs) Handles Data.DoubleClick
        ' Any error while showing the calendar is ignored and the field keeps its text.
        On Error Resume Next
        g_DataSelezionata = Data.Text
        ' The calendar exchanges the date through g_DataSelezionata: it is seeded with the current
        ' text, read back after the dialog, and an empty result leaves the field as it was.
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Data.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub Data_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Data.KeyPress
        Dim Intercetta As Short
        ' Escape in the date field runs the cancel handler.
        Intercetta = Asc(e.KeyChar)
        If Intercetta = System.Windows.Forms.Keys.Escape Then
            Cancella_Click("", AcceptButton)
        End If
    End Sub

    ''' <summary>
    ''' Same calendar exchange as for Data, applied to the settlement date.
    ''' </summary>
    Private Sub DataSaldo_DoubleClick(sender As Object, e As EventArgs) Handles DataSaldo.DoubleClick
        On Error Resume Next
        g_DataSelezionata = DataSaldo.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then DataSaldo.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub DataSaldo_LostFocus(sender As Object, e As EventArgs) Handles DataSaldo.LostFocus
        ' The text is normalized through ConvertiInData each time the field loses focus.
        DataSaldo.Text = ConvertiInData(DataSaldo.Text)
    End Sub

    Private Sub Anagrafica_KeyUp(sender As Object, e As KeyEventArgs) Handles Anagrafica.KeyUp
        ' Arrow keys do not reload the list, so moving through the suggestions does not rebuild
        ' them.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
            CaricaComboRagioneSociale()
        End If
    End Sub

    Private Sub Anagrafica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Anagrafica.SelectedIndexChanged

        On Error Resume Next

        ' NonAggiornareAnagrafica suppresses the key lookup while the flag is set.
        If NonAggiornareAnagrafica Then Exit Sub

        ' The same position in IndiceAnagrafica holds the key of the chosen name; errors, such as
        ' a SelectedIndex of -1, are swallowed by On Error.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(Anagrafica.SelectedIndex)

        On Error GoTo 0

    End Sub


    ''' <summary>
    ''' Rebuilds both combos from the typed text, keeping them the same length and in the same
    ''' order.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()

        Dim ComandoSQL As New OleDbCommand
        Dim PosizioneCursore As Long
        Dim LunghezzaSelezione As Long
        Dim RecordSet As OleDbDataReader

        If NonAggiornareAnagrafica Then Exit Sub

        ' Caret position and selection length are saved before the lists are cleared and restored
        ' afterwards, so typing continues where it was.
        PosizioneCursore = Anagrafica.SelectionStart
        LunghezzaSelezione = Anagrafica.SelectionLength
        IndiceAnagrafica.Items.Clear()
        Anagrafica.Items.Clear()
        Anagrafica.SelectionStart = PosizioneCursore
        Anagrafica.SelectionLength = LunghezzaSelezione

        ' With >= and ORDER BY the list starts at the typed text, e.g. typing "Ro" lists up to 99
        ' active names sorted from the first one at or after "Ro".
        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche where RagioneSociale >= ? and attiva = 1  ORDER by RagioneSociale "
        ComandoSQL.CommandText = g_Comando
        ComandoSQL.Parameters.AddWithValue("@RagioneSociale", Anagrafica.Text)
        ComandoSQL.Connection = ConnessioneDB
        RecordSet = ComandoSQL.ExecuteReader

        If RecordSet.HasRows Then

            While RecordSet.Read()

                ' Empty names are skipped in both lists at once, so the indexes stay aligned.
                If RecordSet!RagioneSociale <> "" Then
                    Anagrafica.Items.Add(RecordSet!RagioneSociale)
                    IndiceAnagrafica.Items.Add(RecordSet!Indice)
                End If

            End While

        End If
        RecordSet.Close()

        ' A blank entry is appended to both lists, so they stay the same length.
        IndiceAnagrafica.Items.Add("")
        Anagrafica.Items.Add("")

    End Sub


    Private Sub F_InserimentoScadenza_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' On every activation the grid selection is cleared and focus returns to the date field.
        Griglia.ClearSelection()
        Data.Focus()
    End Sub

End Class
