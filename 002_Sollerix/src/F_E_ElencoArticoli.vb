' Shows in a grid the announcements (rows of Inserzioni) stored on a remote SQL Server for the
' current VAT number, newest first. Load checks the server address, opens the OleDb connection,
' checks that the service is enabled and then calls AggiornaGriglia. Selecting a row copies its
' hidden index into the Indice textbox, and double-clicking stores the scroll position, row and
' article index in globals before opening F_E_SchedaArticolo. When the form is activated again,
' Activated uses those globals to restore the view. Closing closes the connection, resets the
' globals and saves the form size.
Imports System.Data.OleDb
Imports System.IO

Public Class F_E_ElencoArticoli


    Private Sub F_E_ElencoArticoli_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Size comes from ResizeForm.ini: "Full"="No" applies the stored Width and Height and
        ' centres the form, "Si" maximizes it, and any other value or a missing file keeps the
        ' designer size.
        If (File.Exists(g_CartellaCondivisa & "\ResizeForm.ini")) Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the form, e.g. a working area 1080 high and a form 600
                ' high give Top = 540 - 300 = 240.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub
    Private Sub F_E_ElencoArticoli_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Any exception in these steps is skipped, such as a stored row index that no longer
        ' exists after the grid was reloaded.
        On Error Resume Next

        ' Zero means "nothing stored", so a saved top row or selected row of 0 is never restored.
        If g_PrimaRigaVisualizzata <> 0 Then
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            ' Only the scroll position is consumed here; the selected-row global stays set until
            ' the form closes, so every later activation reselects that row.
            g_PrimaRigaVisualizzata = 0
        End If

        If g_RigaSelezionataElencoArticoliESollerix <> 0 Then
            Griglia.Focus()
            Griglia.Rows(g_RigaSelezionataElencoArticoliESollerix).Selected = True
            Indice.Text = Griglia.Rows(g_RigaSelezionataElencoArticoliESollerix).Cells(0).FormattedValue
            Griglia.Focus()
        End If

        On Error GoTo 0

    End Sub

    Private Sub F_E_ElencoArticoli_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ConnessioneDBeSollerix.Close()

        ' Resetting the globals makes the next opening of the list start with no remembered row or
        ' scroll position.
        g_RigaSelezionataElencoArticoliESollerix = 0
        g_PrimaRigaVisualizzata = 0

        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, CInt(Me.WindowState))

        On Error Resume Next

        Dispose()

        On Error GoTo 0

    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub F_E_ElencoArticoli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Elenco annunci"

        ' Only Access and SQLServerLocale add a company suffix, e.g. g_DBNome "Rossi.mdb" gives
        ' Azienda: "Rossi"; other database types keep the plain title.
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"

                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"

            Case "SQLServerLocale"

                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"

            Case Else

        End Select

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        If IPServerPrincipaleSQL = "" Or Len(IPServerPrincipaleSQL) > 20 Or Len(IPServerPrincipaleSQL) < 10 Or IPServerPrincipaleSQL = "0.0.0.0" Then
            If IPServerPrincipaleSQL = "0.0.0.0" Then
                MsgBox("Server in manutenzione, funzione non disponibile!", MsgBoxStyle.Exclamation)
            Else
                MsgBox("Impossibile comunicare con il server, riprovare più tardi!", MsgBoxStyle.Exclamation)
            End If
            ' Closing from Load raises FormClosing, which also runs here; closing an
            ' OleDbConnection that was never opened does nothing.
            Me.Close()
            Exit Sub
        End If

        ConnessioneDBeSollerix.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";" & _
          "Initial Catalog=eSollerix;" & _
          "User Id=<DB_USER_ID>;" & _
          "Password=<DB_PASSWORD>;"

        ConnessioneDBeSollerix.Open()

        ' If the service check fails, the method stops before AggiornaGriglia, so the grid is
        ' never filled.
        If Not ServizioeSollerixAbilitato() Then
            MsgBox("Attenzione il servizio di pubblicazione e modifica annunci è in manutenzione, riprovare più tardi!", MsgBoxStyle.Critical)
            ConnessioneDBeSollerix.Close()
            Me.Close()
            Exit Sub
        End If

        AggiornaGriglia()

    End Sub

    Public Sub PulisciCampiGriglia()

        On Error Resume Next

        Indice.Text = ""
        Griglia.ClearSelection()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it unbinds the data, drops all columns, adds the seven
    ''' columns it defines and binds the query result. With AutoGenerateColumns off, only those
    ''' columns appear.
    ''' </summary>
    Public Sub AggiornaGriglia()

        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False

        Dim sql As String = "Select * From Inserzioni WHERE "
        Dim partitaIva As String

        If g_ArchivioinCloud Then

            ' The cloud archive filters by its own VAT number; otherwise the one from the last
            ' activation is used.
            partitaIva = FunzioniGenerali.ConvertiInStringa(g_PartitaIvaCloud)

        Else

            partitaIva = FunzioniGenerali.ConvertiInStringa(g_PIvaUltimaAttivazione)

        End If

        ' OleDb binds "?" placeholders by position, so the single parameter added below fills this
        ' one.
        sql = sql & "PartitaIva = ? "

        sql = sql & " ORDER BY DataInserimento DESC "

        If g_ArchivioinCloud Then

            ' The query goes through TraduciQueryPerSQL only when the cloud archive is in use.
            sql = FunzioniGenerali.TraduciQueryPerSQL(sql)

        End If

        Try

            Dim myDataSet As New DataSet
            Dim myOleCmdget As New OleDbDataAdapter(sql, ConnessioneDBeSollerix)
            ' A Nothing VAT number is passed as an empty string rather than a null parameter.
            myOleCmdget.SelectCommand.Parameters.AddWithValue("PartitaIva", If(partitaIva, ""))

            myOleCmdget.Fill(myDataSet, "Inserzioni")

            ' Each column maps to a table field through DataPropertyName. Indice must stay at
            ' position 0, because Click and Activated read Cells(0).
            Dim ColIndice As New DataGridViewTextBoxColumn
            ColIndice.DataPropertyName = "Indice"
            ColIndice.HeaderText = "Indice"
            ColIndice.Name = "Indice"
            Dim ColData As New DataGridViewTextBoxColumn
            ColData.DataPropertyName = "DataInserimento"
            ColData.HeaderText = "Pubblicazione"
            ColData.Name = "DataInserimento"
            ColData.DefaultCellStyle.BackColor = Indice.BackColor
            ColData.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColData.Width = 130
            Dim ColCodice As New DataGridViewTextBoxColumn
            ColCodice.DataPropertyName = "CodiceArticolo"
            ColCodice.HeaderText = "Codice"
            ColCodice.Name = "CodiceArticolo"
            ColCodice.Width = 120
            Dim ColDescrizione As New DataGridViewTextBoxColumn
            ColDescrizione.DataPropertyName = "DescrizioneArticolo255"
            ColDescrizione.HeaderText = "Descrizione"
            ColDescrizione.Name = "DescrizioneArticolo255"
            ColDescrizione.Width = 746
            ' Fill mode lets the description take whatever width the fixed-width columns leave.
            ColDescrizione.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Dim ColStato As New DataGridViewTextBoxColumn
            ColStato.DataPropertyName = "Stato"
            ColStato.HeaderText = "Stato"
            ColStato.Name = "Stato"
            ColStato.Width = 80
            Dim ColOfferta As New DataGridViewCheckBoxColumn
            ColOfferta.DataPropertyName = "Offerta"
            ColOfferta.HeaderText = "in Promozione"
            ColOfferta.Name = "Offerta"
            ColOfferta.Width = 100
            Dim ColClick As New DataGridViewTextBoxColumn
            ColClick.DataPropertyName = "Click"
            ColClick.HeaderText = "Click"
            ColClick.Name = "Click"
            ColClick.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColClick.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColClick.Width = 50


            Griglia.Columns.Insert(0, ColIndice)
            Griglia.Columns.Insert(1, ColData)
            Griglia.Columns.Insert(2, ColCodice)
            Griglia.Columns.Insert(3, ColDescrizione)
            Griglia.Columns.Insert(4, ColStato)
            Griglia.Columns.Insert(5, ColOfferta)
            Griglia.Columns.Insert(6, ColClick)
            ' The view is bound after the columns exist, so the data fills these columns in the
            ' order they were inserted.
            Griglia.DataSource = myDataSet.Tables("Inserzioni").DefaultView

        Catch exce As Exception
            MessageBox.Show(exce.Message)
            Griglia.Visible = True
            Exit Sub
        Finally
        End Try

        ' The index column is hidden but still holds the value that Cells(0) returns.
        Griglia.Columns(0).Visible = False

        ' With sorting disabled, clicking a header cannot reorder rows, so they stay in the
        ' query's newest-first order.
        For c As Integer = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Griglia.Visible = True
        Griglia.ClearSelection()

    End Sub

    Private Sub Griglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Griglia.Click

        On Error Resume Next

        ' Also exits while the grid has at most one column, which is the state during a rebuild.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        Indice.Text = Griglia.Rows(Griglia.CurrentRow.Index).Cells(0).FormattedValue

        On Error GoTo 0

    End Sub

    Private Sub Griglia_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.DoubleClick

        ' Val returns 0 for an empty Indice box, so a double-click with nothing selected does
        ' nothing.
        If Val(Indice.Text) <> 0 Then

            Me.Cursor = Cursors.WaitCursor

            ' These globals let Activated scroll back to and reselect this row when the list
            ' regains focus.
            g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
            g_RigaSelezionataElencoArticoliESollerix = Griglia.CurrentRow.Index
            g_IndiceArticoloeSollerix = Val(Indice.Text)

            ' Closing the default instance first means Show opens a new one rather than bringing
            ' forward one already open.
            F_E_SchedaArticolo.Close()
            F_E_SchedaArticolo.Show()

            Me.Cursor = Cursors.Default

        End If


    End Sub

    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress

        ' Asc of the Escape character is 27, the same value as Keys.Escape, so Esc clears the
        ' selection and the Indice box.
        Select Case Asc(e.KeyChar)
            Case Keys.Escape
                Call PulisciCampiGriglia()
            Case Else
        End Select

    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' Suppressing Enter stops the grid from moving the current cell to the next row.
            e.SuppressKeyPress = True

        End If

    End Sub

    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged

        If Griglia.SelectedRows.Count > 0 Then

            ' The Click handler ignores its arguments, so any values can be passed to reuse its
            ' copy of the selected row's index.
            Griglia_Click("", AcceptButton)

        Else

            PulisciCampiGriglia()

        End If

    End Sub

    Private Sub Griglia_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellContentClick

    End Sub

End Class
