Imports System.Data.OleDb

''' <summary>
''' Settles several open due dates of one customer or supplier at once (menu "Saldo Scadenze
''' Multiple" of F_Scadenzario). Each ticked due date gets a payment of its residual amount in
''' TabellaPagamentiScadenza (TipoRecord 'Manuale', as ModificaStatoScadenzeSelezionate writes it),
''' becomes Saldata, and its cash-book movements and the agent's commission are realigned.
''' F_Scadenzario reloads on Activated through g_AggiornaF_ScadenzarioInActivated.
''' </summary>
Public Class F_SaldaPiuScadenze

    ''' <summary>
    ''' True during Load, so AggiornaGriglia does nothing until the party list is filled and the
    ''' explicit call at the end of Load runs.
    ''' </summary>
    Dim Caricamento As Boolean = True

    Private Sub F_SaldaPiuScadenze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        DataSaldo.Text = Today.ToShortDateString
        CaricaAnagrafiche()
        Caricamento = False
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Customers and suppliers that have open due dates.
    ''' </summary>
    Sub CaricaAnagrafiche()
        Anagrafica.Items.Clear()
        ' Lists each party with at least one open due date once; group by removes duplicates and
        ' empty names are excluded.
        Dim Comando As New OleDbCommand("Select Anagrafica FROM TabellaScadenze where Aperta = 1 and Anagrafica <> '' group by Anagrafica order by Anagrafica", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Anagrafica.Items.Add(Testo(Lettore("Anagrafica")))
        End While
        Lettore.Close()
    End Sub

    Sub AggiornaGriglia()
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        ' Only open due dates are listed. Indice and IndiceDocumentoAssociato are kept, hidden,
        ' because Salda_Click needs them.
        Dim Sql As String = "Select Indice, Data, Anagrafica, Riferimento, Descrizione255, Avere, Dare, ResiduoDaPagare, IndiceDocumentoAssociato FROM TabellaScadenze WHERE Aperta = 1 "
        ' With no party chosen, the open due dates of every party are listed.
        If Anagrafica.Text <> "" Then
            Sql &= " and Anagrafica = ? "
            Comando.Parameters.AddWithValue("?", Anagrafica.Text)
        End If
        Sql &= " ORDER BY Data "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Scadenze")
        ' Unbinding and clearing before rebinding gives exactly one Seleziona column on each
        ' refresh.
        Griglia.DataSource = Nothing
        Griglia.Columns.Clear()
        Griglia.AutoGenerateColumns = True
        Griglia.DataSource = ds.Tables("Scadenze").DefaultView
        Dim Spunta As New DataGridViewCheckBoxColumn
        Spunta.Name = "Seleziona"
        Spunta.HeaderText = "Sel."
        Spunta.Width = 40
        Griglia.Columns.Insert(0, Spunta)
        ' Only the tick is editable.
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            Colonna.ReadOnly = (Colonna.Name <> "Seleziona")
        Next
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("IndiceDocumentoAssociato").Visible = False
        Griglia.Columns("Data").HeaderText = "Scadenza"
        Griglia.Columns("Data").DefaultCellStyle.Format = "d"
        Griglia.Columns("Descrizione255").HeaderText = "Descrizione"
        Griglia.Columns("Descrizione255").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("ResiduoDaPagare").HeaderText = "Residuo"
        For Each Nome As String In New String() {"Avere", "Dare", "ResiduoDaPagare"}
            Griglia.Columns(Nome).DefaultCellStyle.Format = g_FormatoValuta
            Griglia.Columns(Nome).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Griglia.ClearSelection()
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' What is still to pay on a due date: its residual, or the whole amount when none is kept.
    ''' </summary>
    Function ResiduoRiga(ByVal Riga As DataGridViewRow) As Double
        ' The residual is used if present, otherwise Avere, then Dare, then 0. For example, a null
        ' residual with Avere 300 gives 300, and that is the amount Salda_Click pays.
        If Not IsDBNull(Riga.Cells("ResiduoDaPagare").Value) Then Return CDbl(Riga.Cells("ResiduoDaPagare").Value)
        If Not IsDBNull(Riga.Cells("Avere").Value) Then Return CDbl(Riga.Cells("Avere").Value)
        If Not IsDBNull(Riga.Cells("Dare").Value) Then Return CDbl(Riga.Cells("Dare").Value)
        Return 0
    End Function

    Sub CalcolaTotale()
        Dim Totale As Double = 0
        Dim Numero As Integer = 0
        For Each Riga As DataGridViewRow In Griglia.Rows
            ' Totals only the ticked rows, using the same amount that settlement will pay.
            If Riga.Cells("Seleziona").Value = True Then
                Totale += ResiduoRiga(Riga)
                Numero += 1
            End If
        Next
        TotaleSelezionato.Text = "Scadenze selezionate: " & Numero & "  -  Da saldare: " & FormatNumber(Totale, g_DecimaliValuta) & " €"
    End Sub

    Private Sub Griglia_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellContentClick
        If e.RowIndex < 0 OrElse Griglia.Columns(e.ColumnIndex).Name <> "Seleziona" Then Exit Sub
        ' Commits the click so the new tick is counted; nothing reaches the database until
        ' Salda_Click.
        Griglia.CommitEdit(DataGridViewDataErrorContexts.Commit)
        CalcolaTotale()
    End Sub

    Private Sub Anagrafica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anagrafica.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub ResetCampiAnagrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetCampiAnagrafica.Click
        ' Clearing the party brings back every open due date.
        Anagrafica.Text = ""
        AggiornaGriglia()
    End Sub

    Private Sub SelezionaTutte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelezionaTutte.Click
        For Each Riga As DataGridViewRow In Griglia.Rows
            Riga.Cells("Seleziona").Value = True
        Next
        CalcolaTotale()
    End Sub

    Private Sub Salda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Salda.Click
        ' The date is normalised first, then validated; an invalid date stops before anything is
        ' written.
        DataSaldo.Text = ConvertiInData(DataSaldo.Text)
        If IsDateCris(DataSaldo.Text) = False Then
            MsgBox("Attenzione indicare una data di saldo valida!", MsgBoxStyle.Exclamation)
            DataSaldo.Focus()
            Exit Sub
        End If
        Dim Numero As Integer = 0
        ' The ticked rows are counted first, for the empty check and the confirmation message.
        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.Cells("Seleziona").Value = True Then Numero += 1
        Next
        If Numero = 0 Then
            MsgBox("Attenzione selezionare le scadenze da saldare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Saldare le " & Numero & " scadenze selezionate alla data " & DataSaldo.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.Cells("Seleziona").Value <> True Then Continue For
            ' Pays the residual as loaded at the last refresh, dated DataSaldo.
            SaldaScadenza(CLng(Riga.Cells("Indice").Value), ResiduoRiga(Riga), CDate(DataSaldo.Text))
            ' Only due dates linked to a document trigger a recalculation of the agent's
            ' commission for that document.
            If Not IsDBNull(Riga.Cells("IndiceDocumentoAssociato").Value) Then
                AggiornaSituazioneProvvigioniMaturateAgente(CLng(Riga.Cells("IndiceDocumentoAssociato").Value))
            End If
        Next
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Saldo scadenze multiple (" & Numero & " scadenze)", False)
        End If
        ' F_Scadenzario reloads on its next activation.
        g_AggiornaF_ScadenzarioInActivated = True
        Me.Cursor = Cursors.Default
        ' The parties are reloaded because one whose due dates are now all closed drops out. The
        ' refresh then hides the settled rows, since they are no longer open.
        CaricaAnagrafiche()
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Records the payment of the residual, closes the due date and rewrites its cash-book rows.
    ''' </summary>
    Public Sub SaldaScadenza(ByVal IndiceScadenza As Long, ByVal Importo As Double, ByVal Data As Date)
        ' The due date's VAT chargeability is copied onto the payment row.
        Dim Esigibilita As New OleDbCommand("Select EsigibilitaIva FROM TabellaScadenze WHERE Indice = ?", ConnessioneDB)
        Esigibilita.Parameters.AddWithValue("?", IndiceScadenza)
        Dim EsigibilitaIva As String = Testo(Esigibilita.ExecuteScalar())

        Dim Pagamento As New OleDbCommand("INSERT INTO TabellaPagamentiScadenza (IndiceAssociatoScadenza, DataPagamento, DescrizionePagamento, ImportoPagamento, RecordTemporaneo, RecordDaCancellare, TipoRecord, EsigibilitaIva) VALUES (?, ?, 'Saldo scadenza', ?, 0, 0, 'Manuale', ?)", ConnessioneDB)
        Pagamento.Parameters.AddWithValue("?", IndiceScadenza)
        ' Parameters are positional and follow the order of the ? markers in the VALUES list.
        Pagamento.Parameters.Add("?", OleDbType.Date).Value = Data
        Pagamento.Parameters.AddWithValue("?", Importo)
        Pagamento.Parameters.AddWithValue("?", EsigibilitaIva)
        Pagamento.ExecuteNonQuery()

        ' Sums every payment of the due date, earlier partial ones included. For example, with 500
        ' due and 200 already paid, the residual of 300 is paid and TotaleImportoPagato becomes
        ' 500.
        Dim Pagato As New OleDbCommand("Select sum(ImportoPagamento) FROM TabellaPagamentiScadenza WHERE IndiceAssociatoScadenza = ?", ConnessioneDB)
        Pagato.Parameters.AddWithValue("?", IndiceScadenza)
        Dim TotalePagato As Double = ConvertiInNumero(Testo(Pagato.ExecuteScalar()))

        ' Clears the residual and sets the due date as closed and settled, not unpaid.
        Dim Chiudi As New OleDbCommand("UPDATE TabellaScadenze SET ResiduoDaPagare = null, TotaleImportoPagato = ?, Aperta = 0, Saldata = 1, Insoluta = 0 WHERE Indice = ?", ConnessioneDB)
        Chiudi.Parameters.AddWithValue("?", TotalePagato)
        Chiudi.Parameters.AddWithValue("?", IndiceScadenza)
        Chiudi.ExecuteNonQuery()

        ' The cash book is realigned only after the due date row has been updated.
        AllineaSituazioneScadenzaInPrimaNota(IndiceScadenza)
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Private Function Testo(ByVal Valore As Object) As String
        ' Nothing and DBNull both give "", so callers can compare with "" without checking for
        ' nulls.
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
