Imports System.Data.OleDb

''' <summary>
''' Payment reminders. A reminder is a letter (CorpoDaInviare) made from a template of
''' TabellaModelliSollecitoPagamento (Nome, Corpo, InserisciTotale) followed by the overdue open due
''' dates ticked in the grid, which must belong to one customer. "Stampa sollecito" prints it
''' with StampaSollecitoPagamento (it reads CorpoDaInviare, IndiceAnagrafica, IndiceAnagraficaTMP
''' and LeScadenzeFannoParteDellaStessaAnagrafica) and logs each due date in
''' TabellaSollecitiPagamenti (IndiceScadenza, DataInvio). There is no e-mail: print only.
''' </summary>
Public Class F_SollecitiPagamenti

    ''' <summary>
    ''' Set by Stampa_Click before the preview opens, from the first ticked row's IndiceAnagrafica.
    ''' Val gives 0 when that cell is empty or not numeric.
    ''' </summary>
    Public IndiceAnagraficaTMP As Long
    ''' <summary>
    ''' Stampa_Click sets this to True only when every ticked row has the same IndiceAnagrafica as
    ''' the first one. When it is False, nothing is printed or logged.
    ''' </summary>
    Public LeScadenzeFannoParteDellaStessaAnagrafica As Boolean
    ''' <summary>
    ''' Starts as True so that AggiornaGriglia does nothing until Load has filled the customer list.
    ''' Load then clears it and builds the grid once.
    ''' </summary>
    Dim Caricamento As Boolean = True

    Private Sub F_SollecitiPagamenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Caricamento = True
        CaricaModelli()
        Anagrafica.Items.Clear()
        ' The blank first item means no filter: AggiornaGriglia shows every customer's due dates
        ' when Anagrafica.Text is "".
        Anagrafica.Items.Add("")
        ' Uses the same three conditions as AggiornaGriglia, so every customer in the list has at
        ' least one row in the grid. GROUP BY gives each name once. Due dates falling today are
        ' not overdue, because the test is a strict less-than.
        Dim Comando As New OleDbCommand("Select Anagrafica FROM TabellaScadenze where Aperta = 1 and Data < ? and Avere <> 0 group by Anagrafica order by Anagrafica", ConnessioneDB)
        Comando.Parameters.Add("?", OleDbType.Date).Value = Today
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Anagrafica.Items.Add(Testo(Lettore("Anagrafica")))
        End While
        Lettore.Close()
        Caricamento = False
        AggiornaGriglia()
    End Sub

    Sub CaricaModelli()
        ' Clearing Items can wipe the text, so the current name is kept here and put back at the
        ' end. After a save, the saved name stays in the box.
        Dim Testo1 As String = Nome.Text
        Nome.Items.Clear()
        Dim Comando As New OleDbCommand("Select Nome FROM TabellaModelliSollecitoPagamento order by Nome", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Nome.Items.Add(Testo(Lettore("Nome")))
        End While
        Lettore.Close()
        Nome.Text = Testo1
    End Sub

    Private Sub Nome_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nome.SelectedIndexChanged
        ' When the typed name matches no saved template, the body and the check box keep their
        ' current contents.
        Dim Comando As New OleDbCommand("Select Corpo, InserisciTotale FROM TabellaModelliSollecitoPagamento where Nome = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Nome.Text)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        If Lettore.Read() Then
            Dim Corpo As String = Testo(Lettore("Corpo"))
            ' SalvaModello_Click always stores the box's Rtf, so saved bodies start with the RTF
            ' header and keep their formatting. Any other text is loaded as plain text.
            If Corpo.StartsWith("{\rtf") Then CorpoDaInviare.Rtf = Corpo Else CorpoDaInviare.Text = Corpo
            ' The check box is ticked only for a stored 1. An empty value or any other number
            ' leaves it unticked.
            InserisciTotale.Checked = (Val(Testo(Lettore("InserisciTotale"))) = 1)
        End If
        Lettore.Close()
    End Sub

    Private Sub SalvaModello_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalvaModello.Click
        If Trim(Nome.Text) = "" Then
            MsgBox("Attenzione indicare il nome del modello!", MsgBoxStyle.Exclamation)
            Nome.Focus()
            Exit Sub
        End If
        ' The count decides between inserting and updating. The name is trimmed here and again at
        ' 76, so " Primo " and "Primo" are the same template.
        Dim Esiste As New OleDbCommand("Select count(*) FROM TabellaModelliSollecitoPagamento where Nome = ?", ConnessioneDB)
        Esiste.Parameters.AddWithValue("?", Trim(Nome.Text))
        Dim Comando As New OleDbCommand
        Comando.Connection = ConnessioneDB
        If Val(Testo(Esiste.ExecuteScalar())) = 0 Then
            ' OleDb binds ? by position. Both statements take Corpo, InserisciTotale and Nome in
            ' that order, so the three parameters added below serve either one.
            Comando.CommandText = "INSERT INTO TabellaModelliSollecitoPagamento (Corpo, InserisciTotale, Nome) VALUES (?, ?, ?)"
        Else
            Comando.CommandText = "UPDATE TabellaModelliSollecitoPagamento SET Corpo = ?, InserisciTotale = ? WHERE Nome = ?"
        End If
        Comando.Parameters.AddWithValue("?", CorpoDaInviare.Rtf)
        ' Boolean.GetHashCode gives 1 for True and 0 for False. This is the value that
        ' Nome_SelectedIndexChanged tests against 1.
        Comando.Parameters.AddWithValue("?", InserisciTotale.Checked.GetHashCode)
        Comando.Parameters.AddWithValue("?", Trim(Nome.Text))
        Comando.ExecuteNonQuery()
        CaricaModelli()
    End Sub

    Private Sub CancellaModello_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellaModello.Click
        ' Only a completely empty name stops here. The name is used without trimming, unlike in
        ' SalvaModello_Click.
        If Nome.Text = "" Then Exit Sub
        If MsgBox("Cancellare il modello «" & Nome.Text & "»?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim Comando As New OleDbCommand("DELETE FROM TabellaModelliSollecitoPagamento WHERE Nome = ?", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Nome.Text)
        Comando.ExecuteNonQuery()
        Nome.Text = ""
        CorpoDaInviare.Clear()
        CaricaModelli()
    End Sub

    ''' <summary>
    ''' Open credit due dates already past, with how many reminders each has had.
    ''' </summary>
    Sub AggiornaGriglia()
        ' Skipped while Load is still filling the customer list.
        If Caricamento Then Exit Sub
        Dim Comando As New OleDbCommand
        Dim Sql As String = "Select Indice, IndiceAnagrafica, Anagrafica, Data, Riferimento, Avere, ResiduoDaPagare FROM TabellaScadenze WHERE Aperta = 1 and Avere <> 0 and Data < ? "
        ' Today is added first because it fills the first placeholder (Data < ?). The optional
        ' customer filter, added next, fills the second one.
        Comando.Parameters.Add("?", OleDbType.Date).Value = Today
        If Anagrafica.Text <> "" Then
            Sql &= " and Anagrafica = ? "
            Comando.Parameters.AddWithValue("?", Anagrafica.Text)
        End If
        Sql &= " ORDER BY Anagrafica, Data "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Scadenze")
        Dim Tabella As DataTable = ds.Tables("Scadenze")
        ' The extra column is filled with one count query per row. For example, a due date logged
        ' twice in TabellaSollecitiPagamenti shows 2.
        Tabella.Columns.Add("Solleciti", GetType(Integer))
        For Each R As DataRow In Tabella.Rows
            Dim Conta As New OleDbCommand("Select count(*) FROM TabellaSollecitiPagamenti where IndiceScadenza = ?", ConnessioneDB)
            Conta.Parameters.AddWithValue("?", R("Indice"))
            R("Solleciti") = CInt(Val(Testo(Conta.ExecuteScalar())))
        Next
        ' Unbinding and clearing the columns keeps the tick column from being added twice on each
        ' refresh. Every refresh also drops all ticks.
        Griglia.DataSource = Nothing
        Griglia.Columns.Clear()
        Griglia.AutoGenerateColumns = True
        Griglia.DataSource = Tabella.DefaultView
        Dim Spunta As New DataGridViewCheckBoxColumn
        Spunta.Name = "Seleziona"
        Spunta.HeaderText = "Sel."
        Spunta.Width = 40
        ' The tick column is unbound and inserted at index 0 after binding. Its values live only
        ' in the grid.
        Griglia.Columns.Insert(0, Spunta)
        For Each Colonna As DataGridViewColumn In Griglia.Columns
            ' Only the tick column can be edited, so amounts and dates cannot be changed from the
            ' grid.
            Colonna.ReadOnly = (Colonna.Name <> "Seleziona")
        Next
        Griglia.Columns("Indice").Visible = False
        Griglia.Columns("IndiceAnagrafica").Visible = False
        Griglia.Columns("Anagrafica").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("Data").HeaderText = "Scadenza"
        Griglia.Columns("Data").DefaultCellStyle.Format = "d"
        Griglia.Columns("ResiduoDaPagare").HeaderText = "Residuo"
        For Each Nome1 As String In New String() {"Avere", "ResiduoDaPagare"}
            Griglia.Columns(Nome1).DefaultCellStyle.Format = g_FormatoValuta
            Griglia.Columns(Nome1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        Griglia.ClearSelection()
        ' The box is filled only when one customer is chosen and has rows. With no filter, the
        ' rows can belong to several customers, so the box is left blank.
        If Tabella.Rows.Count > 0 And Anagrafica.Text <> "" Then
            IndiceAnagrafica.Text = Testo(Tabella.Rows(0)("IndiceAnagrafica"))
        Else
            IndiceAnagrafica.Text = ""
        End If
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Returns the residual when it has a value, otherwise Avere, otherwise 0. For example, a
    ''' DBNull residual with Avere 250 gives 250.
    ''' </summary>
    Function ResiduoRiga(ByVal Riga As DataGridViewRow) As Double
        If Not IsDBNull(Riga.Cells("ResiduoDaPagare").Value) Then Return CDbl(Riga.Cells("ResiduoDaPagare").Value)
        If Not IsDBNull(Riga.Cells("Avere").Value) Then Return CDbl(Riga.Cells("Avere").Value)
        Return 0
    End Function

    Sub CalcolaTotale()
        Dim Totale As Double
        For Each Riga As DataGridViewRow In Griglia.Rows
            ' An unticked cell holds Nothing, which compares as False, so rows never touched are
            ' left out of the total.
            If Riga.Cells("Seleziona").Value = True Then Totale += ResiduoRiga(Riga)
        Next
        TotaleScaduto.Text = "Totale scaduto selezionato: " & FormatNumber(Totale, g_DecimaliValuta) & " €"
    End Sub

    Private Sub Griglia_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellContentClick
        If e.RowIndex < 0 OrElse Griglia.Columns(e.ColumnIndex).Name <> "Seleziona" Then Exit Sub
        ' CellContentClick fires before the check box value is committed. Committing first lets
        ' CalcolaTotale see the new tick.
        Griglia.CommitEdit(DataGridViewDataErrorContexts.Commit)
        CalcolaTotale()
    End Sub

    Private Sub Anagrafica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anagrafica.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        Dim Selezionate As New List(Of DataGridViewRow)
        For Each Riga As DataGridViewRow In Griglia.Rows
            If Riga.Cells("Seleziona").Value = True Then Selezionate.Add(Riga)
        Next
        If Selezionate.Count = 0 Then
            MsgBox("Attenzione selezionare le scadenze da sollecitare!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        LeScadenzeFannoParteDellaStessaAnagrafica = True
        ' Every ticked row is compared with the first row's customer. For example, indices 12, 12
        ' and 15 clear the flag and stop the print.
        IndiceAnagraficaTMP = CLng(Val(Testo(Selezionate(0).Cells("IndiceAnagrafica").Value)))
        For Each Riga As DataGridViewRow In Selezionate
            If CLng(Val(Testo(Riga.Cells("IndiceAnagrafica").Value))) <> IndiceAnagraficaTMP Then LeScadenzeFannoParteDellaStessaAnagrafica = False
        Next
        If LeScadenzeFannoParteDellaStessaAnagrafica = False Then
            MsgBox("Attenzione le scadenze selezionate devono appartenere allo stesso cliente!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The check uses the box's text, not the template name, so a letter typed by hand without
        ' a saved template is accepted.
        If Trim(CorpoDaInviare.Text) = "" Then
            MsgBox("Attenzione scegliere un modello o scrivere il testo del sollecito!", MsgBoxStyle.Exclamation)
            Nome.Focus()
            Exit Sub
        End If

        ' The letter: the template followed by the overdue due dates and, if asked, their total.
        Dim Modello As String = CorpoDaInviare.Rtf
        ' Sums the same ResiduoRiga amounts that are listed. For example, 100 and 50.5 give a
        ' total of 150.5, which is printed only when InserisciTotale is ticked.
        Dim Totale As Double
        ' The due dates are appended to the box itself. The template's RTF, kept above, is put
        ' back in the Finally block, so the box always returns to the bare template.
        CorpoDaInviare.AppendText(vbCrLf & vbCrLf)
        For Each Riga As DataGridViewRow In Selezionate
            CorpoDaInviare.AppendText("Scadenza del " & Riga.Cells("Data").FormattedValue & "  -  " & Testo(Riga.Cells("Riferimento").Value) & "  -  € " & FormatNumber(ResiduoRiga(Riga), g_DecimaliValuta) & vbCrLf)
            Totale += ResiduoRiga(Riga)
        Next
        If InserisciTotale.Checked Then CorpoDaInviare.AppendText(vbCrLf & "Totale scaduto: € " & FormatNumber(Totale, g_DecimaliValuta) & vbCrLf)

        ' The print table is emptied and given a single title row. g_ReportStampa is set before
        ' the preview is shown.
        Dim Svuota As New OleDbCommand("DELETE FROM TabellaStampa", ConnessioneDB)
        Svuota.ExecuteNonQuery()
        Dim Riga1 As New OleDbCommand("INSERT INTO TabellaStampa (Descrizione, Grassetto) VALUES (?, 0)", ConnessioneDB)
        Riga1.Parameters.AddWithValue("?", "Sollecito di pagamento")
        Riga1.ExecuteNonQuery()
        g_ReportStampa = "StampaSollecitoPagamento"
        Me.Cursor = Cursors.WaitCursor
        Try
            ' If Show throws, Finally still restores the cursor and the template. The exception
            ' then skips the logging below.
            F_AnteprimaDiStampa.Show()
        Finally
            Me.Cursor = Cursors.Default
            CorpoDaInviare.Rtf = Modello
        End Try

        ' One row per ticked due date, dated today. Because the grid is rebuilt at the end, the
        ' Solleciti counts rise by one and every tick is cleared.
        For Each Riga As DataGridViewRow In Selezionate
            Dim Registra As New OleDbCommand("INSERT INTO TabellaSollecitiPagamenti (IndiceScadenza, DataInvio) VALUES (?, ?)", ConnessioneDB)
            Registra.Parameters.AddWithValue("?", CLng(Riga.Cells("Indice").Value))
            Registra.Parameters.Add("?", OleDbType.Date).Value = Today
            Registra.ExecuteNonQuery()
        Next
        If g_DisabilitaLogOperazioni = False Then
            ' The log entry names the first row's customer. The check above guarantees that every
            ' ticked row shares it.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Sollecito di pagamento (" & Testo(Selezionate(0).Cells("Anagrafica").Value) & ")", False)
        End If
        AggiornaGriglia()
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Private Function Testo(ByVal Valore As Object) As String
        ' Lettore and grid values can be DBNull or Nothing, which CStr would not accept, so both
        ' become "".
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
