Imports System.Data.OleDb

Partial Public Class F_Configurazioni
    Inherits Form

#Region "UTENTI"

    ''' <summary>
    ''' Saves the edit fields as one TabellaUtenti row. If IndiceSelezioneUtente matches an existing
    ''' row, that row is updated after the user confirms; otherwise a new row is inserted.
    ''' Afterwards the action is logged, the grid is reloaded and the entry fields are reset.
    ''' </summary>
    Private Sub InserisciUtente_Click(sender As Object, e As EventArgs) Handles InserisciUtente.Click
        Dim Comando As New OleDbCommand
        Dim NuovoUt As Boolean
        Dim Indice As Long

        Dim Lettore As OleDbDataReader
        Dim LettoreMax As OleDbDataReader

        Dim VerificaSolaLettura As Boolean = False
        If VerificaSolaLettura Then
            If Not DichiarazioniGenerali.g_Attivato Then
                MsgBox("Attenzione, non è possibile creare utenti nella versione DEMO!", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If g_VersioneWinvoice = "Light" Then
                    MsgBox("Attenzione, non è possibile creare utenti nella versione ""Light""!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        Dim CodaDiMessaggio As Boolean = False
        If CodaDiMessaggio Then
            If Not DichiarazioniGenerali.g_Attivato Then
                MsgBox("Attenzione, non è possibile creare utenti nella versione DEMO!", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If g_VersioneXBill = "Light" Then
                    MsgBox("Attenzione, non è possibile creare utenti nella versione ""Light""!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        ' The reserved name is refused here, before any database access.
        If NomeUtente.Text = "Amministratore" Then
            MsgBox("Attenzione l'utente amministratore non può essere creato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Only a truly empty name stops here. A name made only of spaces is not empty, so it
        ' passes this check.
        If NomeUtente.Text = "" Then
            MsgBox("Attenzione inserire un nome utente!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Both password boxes are trimmed when they lose focus, so spaces at either end cannot
        ' make them differ.
        If PasswordUtente.Text <> ConfermaPasswordUtente.Text Then
            MsgBox("Attenzione la password deve essere inserita allo stesso modo in entrambe i campi!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' EsistenzaUtente shows its own message and returns True only when the name already
        ' belongs to a row with a different Indice. Saving a user under its own name therefore
        ' passes. Val of an empty IndiceSelezioneUtente is 0, so a new user is compared against
        ' Indice 0.
        If EsistenzaUtente(Val(IndiceSelezioneUtente.Text), NomeUtente.Text) = True Then Exit Sub

        ' Val turns an empty or non-numeric IndiceSelezioneUtente into 0. If no row has Indice 0,
        ' this lookup finds nothing and the INSERT branch below runs.
        g_Comando = "Select Indice FROM TabellaUtenti where indice = " & Val(IndiceSelezioneUtente.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' The reader is used only for HasRows. It is closed on both the No path and after the
        ' branch, before the same connection runs the save command.
        Lettore = Comando.ExecuteReader
        If Lettore.HasRows Then
            If MsgBox("Attenzione modificare l'utente selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Lettore.Close()
                Exit Sub
            End If

            ' Only the name and password go in as ? parameters. Each permission column gets its
            ' CheckState number written into the text: 0 for Unchecked, 1 for Checked and 2 for
            ' Indeterminate.
            g_Comando = "UPDATE TabellaUtenti SET "

            ' OleDb binds ? placeholders by position, not by name. The name must stay the first
            ' placeholder and the password the second, matching the order of the two AddWithValue
            ' calls below.
            g_Comando = g_Comando & "NomeUtente = ?, "
            g_Comando = g_Comando & "PasswordUtente = ?, "

            g_Comando = g_Comando & "PermessiDocumenti = " & PermessiDocumenti.CheckState & ", "
            g_Comando = g_Comando & "PermessiDocumentiRicercaAvanzata = " & PermessiDocumentiRicercaAvanzata.CheckState & ", "

            g_Comando = g_Comando & "PermessiAnagrafiche = " & PermessiAnagrafiche.CheckState & ", "
            g_Comando = g_Comando & "PermessiAnagraficheRicercaAvanzata = " & PermessiAnagraficheRicercaAvanzata.CheckState & ", "

            g_Comando = g_Comando & "PermessiScadenzario = " & PermessiScadenzario.CheckState & ", "

            g_Comando = g_Comando & "PermessiStatistiche = " & PermessiStatistiche.CheckState & ", "
            g_Comando = g_Comando & "PermessiMagazzino = " & PermessiMagazzino.CheckState & ", "
            g_Comando = g_Comando & "PermessiTabelle = " & PermessiTabelle.CheckState & ", "
            g_Comando = g_Comando & "PermessiUtility = " & PermessiUtility.CheckState & ", "

            g_Comando = g_Comando & "Attivo = " & Attivo.CheckState & ", "

            g_Comando = g_Comando & "PermessiRegistroELiquidazioneIva = " & PermessiRegistroELiquidazioneIva.CheckState & ", "
            g_Comando = g_Comando & "PermessiRiba = " & PermessiRiba.CheckState & ", "

            g_Comando = g_Comando & "PermessiProvvigioniAgenti = " & PermessiProvvigioniAgenti.CheckState & ", "

            g_Comando = g_Comando & "PermessiRaggruppamentoDocumenti = " & PermessiRaggruppamentoDocumenti.CheckState & ", "

            g_Comando = g_Comando & "PermessiBanco = " & PermessiBanco.CheckState & ", "

            g_Comando = g_Comando & "PermessiStampaMultiplaDocumenti = " & PermessiStampaMultiplaDocumenti.CheckState & ", "

            g_Comando = g_Comando & "PermessiPrimaNota = " & PermessiPrimaNota.CheckState & ", "

            g_Comando = g_Comando & "PermessiElencoClientiFornitori = " & PermessiElencoClientiFornitori.CheckState & ", "

            g_Comando = g_Comando & "PermessiAnalisi = " & PermessiAnalisi.CheckState & ", "

            g_Comando = g_Comando & "PermessiDiarioPresenze = " & PermessiDiarioPresenze.CheckState & ", "

            g_Comando = g_Comando & "PermessiGestioneAutomezziAziendali = " & PermessiGestioneAutomezziAziendali.CheckState & ", "

            g_Comando = g_Comando & "PermessiStampaEtichette = " & PermessiStampaEtichette.CheckState & ", "

            g_Comando = g_Comando & "PermessiConsultazioneCommesse = " & PermessiConsultazioneCommesse.CheckState & ", "

            g_Comando = g_Comando & "PermessiRitenuteDAcconto = " & PermessiRitenuteDAcconto.CheckState & ", "

            g_Comando = g_Comando & "PermessiSollecitiPagamenti = " & PermessiSollecitiPagamenti.CheckState & ", "

            g_Comando = g_Comando & "PermessiCalendarioAppuntamenti = " & PermessiCalendarioAppuntamenti.CheckState & ", "

            ' The last column has no trailing comma. A permission column added after it must add
            ' the comma here.
            g_Comando = g_Comando & "PermessiInterventi = " & PermessiInterventi.CheckState & " "

            ' The WHERE clause uses the same Val value as the lookup above, so the row updated is
            ' exactly the one that lookup found.
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceSelezioneUtente.Text) & " "

            NuovoUt = False

        Else
            ' The VALUES list below must follow this column order exactly: name, password, then
            ' each permission in the same sequence. Attivo is the twelfth value.
            g_Comando = "INSERT INTO TabellaUtenti (NomeUtente, PasswordUtente, PermessiDocumenti, PermessiDocumentiRicercaAvanzata, PermessiAnagrafiche, PermessiAnagraficheRicercaAvanzata,  PermessiScadenzario, PermessiStatistiche, PermessiMagazzino, PermessiTabelle, PermessiUtility, Attivo, PermessiRegistroELiquidazioneIva, PermessiRiba,  PermessiProvvigioniAgenti, PermessiRaggruppamentoDocumenti, PermessiBanco, PermessiStampaMultiplaDocumenti, PermessiPrimaNota, PermessiElencoClientiFornitori,  PermessiAnalisi, PermessiDiarioPresenze, PermessiGestioneAutomezziAziendali, PermessiStampaEtichette, PermessiConsultazioneCommesse,PermessiRitenuteDAcconto,  PermessiSollecitiPagamenti, PermessiCalendarioAppuntamenti,PermessiInterventi )"

            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?,"
            g_Comando = g_Comando & "?,"

            ' Each value is the CheckState number. For example, a checked box adds "1," and an
            ' unchecked box adds "0,".
            g_Comando = g_Comando & "" & PermessiDocumenti.CheckState & ","
            g_Comando = g_Comando & "" & PermessiDocumentiRicercaAvanzata.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiAnagrafiche.CheckState & ","
            g_Comando = g_Comando & "" & PermessiAnagraficheRicercaAvanzata.CheckState & ","

            g_Comando = g_Comando & "" & PermessiScadenzario.CheckState & ","

            g_Comando = g_Comando & "" & PermessiStatistiche.CheckState & ","
            g_Comando = g_Comando & "" & PermessiMagazzino.CheckState & ","
            g_Comando = g_Comando & "" & PermessiTabelle.CheckState & ","
            g_Comando = g_Comando & "" & PermessiUtility.CheckState & ","

            g_Comando = g_Comando & "" & Attivo.CheckState & ","

            g_Comando = g_Comando & "" & PermessiRegistroELiquidazioneIva.CheckState & ", "
            g_Comando = g_Comando & "" & PermessiRiba.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiProvvigioniAgenti.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiRaggruppamentoDocumenti.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiBanco.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiStampaMultiplaDocumenti.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiPrimaNota.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiElencoClientiFornitori.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiAnalisi.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiDiarioPresenze.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiGestioneAutomezziAziendali.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiStampaEtichette.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiConsultazioneCommesse.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiRitenuteDAcconto.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiSollecitiPagamenti.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiCalendarioAppuntamenti.CheckState & ", "

            g_Comando = g_Comando & "" & PermessiInterventi.CheckState & " "

            g_Comando = g_Comando & ")"

            NuovoUt = True
        End If
        ' The reader must be closed before ExecuteNonQuery, because the save command uses the same
        ' connection.
        Lettore.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' These two values fill the two ? placeholders in order, in both the UPDATE and the INSERT
        ' text. The names given here are not used for matching.
        Comando.Parameters.AddWithValue("@NomeUtente", NomeUtente.Text)
        Comando.Parameters.AddWithValue("@PasswordUtente", PasswordUtente.Text)
        Comando.ExecuteNonQuery()

        Comando.Dispose()

        If NuovoUt Then
            g_Comando = "Select @@IDENTITY AS Indice"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.Parameters.Clear()
            LettoreMax = Comando.ExecuteReader
            If LettoreMax.HasRows Then
                LettoreMax.Read()
                Indice = LettoreMax("Indice")
            End If
            LettoreMax.Close()
        End If

        ' The log is reached only if the save did not throw. The entry says whether a row was
        ' created or changed and names it by the text in NomeUtente.
        If Not g_DisabilitaLogOperazioni Then
            If NuovoUt Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione nuovo utente (" & NomeUtente.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica utente (" & NomeUtente.Text & ")", False)
            End If
        End If

        ' The grid is reloaded so that it shows the saved row and its Attivo flag.
        AggiornaGrigliaUtenti()
        NuovoUtente_Click("", AcceptButton)
        NomeUtente.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the name through a parameter and compares only the first matching row. The result
    ''' is True only when that row's Indice differs from the one passed in. With no match, or a
    ''' match on the same Indice, the default False is returned. Example: a name held by Indice 7
    ''' gives False when saving Indice 7, and True when saving Indice 0.
    ''' </summary>
    Public Function EsistenzaUtente(Indice As Integer, NomeUtente As String) As Boolean
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        g_Comando = "Select Indice FROM TabellaUtenti where NomeUtente = ? "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("@NomeUtente", NomeUtente)

        Lettore = Comando.ExecuteReader
        If Lettore.HasRows Then
            Lettore.Read()
            If Lettore("Indice") <> Indice Then
                EsistenzaUtente = True
                MsgBox("Attenzione utente già esistente, impossibile memorizzare!", MsgBoxStyle.Critical)
            End If
        End If
        Lettore.Close()
    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch. It unbinds the grid, drops every column, fills a DataSet
    ''' with all TabellaUtenti rows, adds five fixed columns, binds the view and then restores the
    ''' saved sort.
    ''' </summary>
    Public Sub AggiornaGrigliaUtenti()
        Dim SelGriglia As String

        ' The grid stays hidden while it is rebuilt. It is shown again either at the end or in the
        ' Catch.
        GrigliaUtenti.Visible = False
        GrigliaUtenti.DataSource = Nothing
        GrigliaUtenti.RowCount = 1 : GrigliaUtenti.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaUtenti.ColumnCount = 0
        GrigliaUtenti.Refresh()
        ' With AutoGenerateColumns off, binding adds no columns of its own. Only the five columns
        ' built below appear, even though SELECT * returns every permission field.
        GrigliaUtenti.AutoGenerateColumns = False

        SelGriglia = "Select * From TabellaUtenti"

        Try

            Dim DataSet As New DataSet
            Dim DataAdapter As New OleDbDataAdapter(SelGriglia, ConnessioneDB)
            DataAdapter.Fill(DataSet, "TabellaUtenti")

            ' The click and mouse handlers read cells by index: 0 Indice, 1 name, 2 password, 3
            ' Attivo, 4 delete image. The insertion order below must keep these positions.
            Dim ColIndice As New DataGridViewTextBoxColumn
            ColIndice.DataPropertyName = "Indice"
            ColIndice.HeaderText = "Indice"
            ColIndice.Name = "Indice"

            Dim ColNomeUtente As New DataGridViewTextBoxColumn
            ColNomeUtente.DataPropertyName = "NomeUtente"
            ColNomeUtente.HeaderText = "NomeUtente"
            ColNomeUtente.Name = "NomeUtente"
            ColNomeUtente.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim ColPasswordUtente As New DataGridViewTextBoxColumn
            ColPasswordUtente.DataPropertyName = "PasswordUtente"
            ColPasswordUtente.HeaderText = "PasswordUtente"
            ColPasswordUtente.Name = "PasswordUtente"
            ColPasswordUtente.Width = ColPasswordUtente.MinimumWidth ' Mono refuses a width under MinimumWidth; .NET clamps 0 to it.

            Dim ColAttivo As New DataGridViewCheckBoxColumn
            ColAttivo.DataPropertyName = "Attivo"
            ColAttivo.HeaderText = "Attivo"
            ColAttivo.Name = "Attivo"
            ColAttivo.DefaultCellStyle.BackColor = Color.LightYellow
            ColAttivo.Width = 50

            ' The delete column has no data field, so every row shows the same image taken from
            ' PulsantePerImmagine. A click in this column, index 4, leads to CancellaUt.
            Dim ColCancella As New DataGridViewImageColumn
            ColCancella.Image = PulsantePerImmagine.Image
            ColCancella.DataPropertyName = ""
            ColCancella.HeaderText = ""
            ColCancella.Name = ""
            ColCancella.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColCancella.Width = 30

            GrigliaUtenti.Columns.Insert(0, ColIndice)
            GrigliaUtenti.Columns.Insert(1, ColNomeUtente)
            GrigliaUtenti.Columns.Insert(2, ColPasswordUtente)
            GrigliaUtenti.Columns.Insert(3, ColAttivo)
            GrigliaUtenti.Columns.Insert(4, ColCancella)

            ' Binding to the DefaultView of the filled table is what lets the grid sort its rows.
            GrigliaUtenti.DataSource = DataSet.Tables("TabellaUtenti").DefaultView

        Catch ex As Exception

            ' On a load failure the error text is shown and the grid is made visible again. The
            ' hiding, sort and selection steps below are skipped.
            MessageBox.Show(ex.Message)
            GrigliaUtenti.Visible = True
            Exit Sub

        Finally

        End Try

        ' Indice and the password stay in the grid but hidden. GrigliaUtenti_Click reads them from
        ' cells 0 and 2.
        GrigliaUtenti.Columns(0).Visible = False
        GrigliaUtenti.Columns(2).Visible = False
        GrigliaUtenti.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaUtenti.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        ' The sort column and the direction both come from CaricaOrdinamentoGriglia, keyed by this
        ' form's name and the grid's name.
        GrigliaUtenti.Sort(GrigliaUtenti.Columns(CaricaOrdinamentoGriglia(Me.Name, GrigliaUtenti.Name, "Colonna")), CaricaOrdinamentoGriglia(Me.Name, GrigliaUtenti.Name, "Ordinamento"))
        GrigliaUtenti.Visible = True
        ' No row starts selected after loading, so no user appears chosen until one is clicked.
        GrigliaUtenti.ClearSelection()

    End Sub

    ''' <summary>
    ''' Copies the clicked row into the edit fields and loads that user's permissions. If the
    ''' current cell is in column 4, it then calls CancellaUt.
    ''' </summary>
    Private Sub GrigliaUtenti_Click(sender As Object, e As EventArgs) Handles GrigliaUtenti.Click

        ' Any error in the statements below is skipped and execution continues with the next
        ' statement. A failed read therefore leaves that field as it was.
        On Error Resume Next
        ' NoGrigliaClick is set to True after a delete below. While it is True, a click only
        ' clears the selection, and this path does not set the flag back to False.
        If NoGrigliaClick Then
            GrigliaUtenti.ClearSelection()
            Exit Sub
        End If

        PercorsoImmagineUtente.Text = ""

        IndiceSelezioneUtente.Text = GrigliaUtenti.Rows(GrigliaUtenti.CurrentRow.Index).Cells(0).FormattedValue
        NomeUtente.Text = GrigliaUtenti.Rows(GrigliaUtenti.CurrentRow.Index).Cells(1).FormattedValue
        PasswordUtente.Text = GrigliaUtenti.Rows(GrigliaUtenti.CurrentRow.Index).Cells(2).FormattedValue
        ' The confirmation box gets the stored password too, so an unchanged password passes the
        ' equality check in InserisciUtente_Click.
        ConfermaPasswordUtente.Text = GrigliaUtenti.Rows(GrigliaUtenti.CurrentRow.Index).Cells(2).FormattedValue
        Attivo.Checked = GrigliaUtenti.Rows(GrigliaUtenti.CurrentRow.Index).Cells(3).Value

        ' Permissions are loaded by the same Val value of Indice that a later save will use in its
        ' WHERE clause.
        CaricaPermessiUtente(Val(IndiceSelezioneUtente.Text))

        NoGrigliaClick = False

        ' CurrentCellAddress.X is the column index of the current cell. The row's data is loaded
        ' into the fields before CancellaUt runs, so it acts on the fields of the row clicked.
        Dim SelezioneAttuale As Point = GrigliaUtenti.CurrentCellAddress
        If SelezioneAttuale.X = 4 Then
            CancellaUt()
            NoGrigliaClick = True
        End If

        On Error GoTo 0

    End Sub

    Private Sub GrigliaUtenti_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaUtenti.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The hand cursor appears only over the delete column. CellMouseLeave sets the default cursor
    ''' back whenever the pointer leaves a cell.
    ''' </summary>
    Private Sub GrigliaUtenti_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaUtenti.CellMouseMove
        If e.ColumnIndex = 4 Then
            Cursor = Cursors.Hand
        Else
            Cursor = Cursors.Default
        End If
    End Sub

#End Region

End Class
