' Runs the warehouse-movements window. Edits to the filters mark the listing as stale by enabling
' Aggiorna and disabling VerificaERiallineaGiacenze. The load event sets the title, fills the
' warehouse, document, company and group-field lists, and prepares a single-column text grid. The
' two print menu items open a preview for a vertical or a horizontal report. The window's size is
' restored from a shared ini file when it is shown, and saved again when it closes. QuerySelezione
' turns the item and group fields into SQL conditions.
Partial Public Class F_MovimentiMagazzino
    Inherits System.Windows.Forms.Form

    Private Sub Campo2_TextChanged(sender As Object, e As EventArgs) Handles Campo2.TextChanged
        ' The placeholder label shows only while the box is empty and unfocused, so clearing the
        ' box while typing keeps it hidden until focus leaves. Any edit enables Aggiorna and
        ' disables realignment, because the listed lines no longer match the filters.
        If Campo2.Text = "" And Not Campo2.Focused Then LabelCampo2.Visible = True Else LabelCampo2.Visible = False
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    ''' <summary>
    ''' Clicking the placeholder hides it and moves focus into the box it covers.
    ''' </summary>
    Private Sub LabelCampo3_Click(sender As Object, e As EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(sender As Object, e As EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        ' Selecting existing text on focus lets typing replace the whole value at once.
        If Campo3.Text <> "" Then Campo3.SelectAll()
    End Sub

    Private Sub Campo3_LostFocus(sender As Object, e As EventArgs) Handles Campo3.LostFocus
        If Campo3.Text = "" Then LabelCampo3.Visible = True Else LabelCampo3.Visible = False
    End Sub

    Private Sub Campo3_TextChanged(sender As Object, e As EventArgs) Handles Campo3.TextChanged
        If Campo3.Text = "" And Not Campo3.Focused Then LabelCampo3.Visible = True Else LabelCampo3.Visible = False
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    Private Sub LabelCampo4_Click(sender As Object, e As EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(sender As Object, e As EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then Campo4.SelectAll()
    End Sub

    Private Sub Campo4_LostFocus(sender As Object, e As EventArgs) Handles Campo4.LostFocus
        If Campo4.Text = "" Then LabelCampo4.Visible = True Else LabelCampo4.Visible = False
    End Sub

    Private Sub Campo4_TextChanged(sender As Object, e As EventArgs) Handles Campo4.TextChanged
        If Campo4.Text = "" And Not Campo4.Focused Then LabelCampo4.Visible = True Else LabelCampo4.Visible = False
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub


    ''' <summary>
    ''' A mouse release on this control counts as a filter change, the same as the text edits above.
    ''' </summary>
    Private Sub VisualizzaDatiLotto_MouseUp(sender As Object, e As MouseEventArgs) Handles VisualizzaDatiLotto.MouseUp
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub


    Private Sub VerticaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerticaleToolStripMenuItem.Click
        ' An empty grid stops here, before the preview form is touched or the database is opened.
        If Griglia.RowCount = 0 Then
            MsgBox("Nessun dato da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Disposing the default instance closes any open preview, so the later Show builds a fresh
        ' one. Errors are ignored only for this step, and On Error GoTo 0 restores normal error
        ' handling for the printing steps.
        On Error Resume Next 'Chiude la form se già aperta
        F_AnteprimaDiStampa.Dispose()
        On Error GoTo 0

        ConnessioneDBLSollerix.Open()

        ' The report name is set before PreparaStampa and Show, which follow it.
        g_ReportStampa = "StampaMovimentiMagazzino"

        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

        ConnessioneDBLSollerix.Close()
    End Sub

    ''' <summary>
    ''' Works the same way as the vertical print. Only the report name and the preparation routine
    ''' differ.
    ''' </summary>
    Private Sub OrizzontaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrizzontaleToolStripMenuItem.Click
        If Griglia.RowCount = 0 Then
            MsgBox("Nessun dato da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        On Error Resume Next 'Chiude la form se già aperta
        F_AnteprimaDiStampa.Dispose()
        On Error GoTo 0

        ConnessioneDBLSollerix.Open()

        g_ReportStampa = "StampaMovimentiMagazzinoO"

        Me.Cursor = Cursors.WaitCursor
        PreparaStampaOrizzontale()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

        ConnessioneDBLSollerix.Close()
    End Sub

    Private Sub Doc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Doc.SelectedIndexChanged
        ' The code list mirrors the name list by index. This depends on CaricaDocumenti adding to
        ' both lists in the same order.
        CodiceDocumento.SelectedIndex = Doc.SelectedIndex
        Aggiorna.Enabled = True
        VerificaERiallineaGiacenze.Enabled = False
    End Sub

    Private Sub F_MovimentiMagazzino_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Movimenti di Magazzino"
        ' For Access, the company shown is the database file name without its folder or extension,
        ' so "C:\Dati\Ditta.mdb" gives "Ditta" in quotes. For the local SQL Server it is the
        ' database name. Any other type adds nothing.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        CaricaMagazzini()
        CaricaDocumenti()
        CaricaComboRagioneSociale()
        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo

        DimensionaGriglia()
        ColoraCheck()

        ' Realignment works on a listed result only (Aggiorna_Click enables it).
        VerificaERiallineaGiacenze.Enabled = False

    End Sub

    Private Sub F_MovimentiMagazzino_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Sizes are restored only if the ini file exists. With "No", width and height come from
        ' the file and the form is centred using integer division: a 1920x1040 working area and a
        ' 1200x800 form give Left 360 and Top 120. With "Si" the form is maximised, and any other
        ' value keeps the designer size.
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    Private Sub F_MovimentiMagazzino_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are ignored so that closing the preview or saving the size cannot stop the window
        ' from closing.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
        On Error GoTo 0
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The ledger is one text column in a monospaced font: Aggiorna_Click pads every line with
    ''' spaces into columns, and PreparaStampa prints column 0 as it is.
    ''' </summary>
    Sub DimensionaGriglia()
        ' The data source is cleared first because a DataGridView refuses Rows.Clear while it is
        ' bound.
        Griglia.DataSource = Nothing
        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        Dim Colonna As New DataGridViewTextBoxColumn
        Colonna.Name = "Movimenti"
        Colonna.HeaderText = "Movimenti"
        Colonna.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Not sortable, so the lines stay in the order they were built.
        Colonna.SortMode = DataGridViewColumnSortMode.NotSortable
        Colonna.DefaultCellStyle.Font = New Font("Courier New", 9, FontStyle.Regular)
        Griglia.Columns.Add(Colonna)
        Griglia.ColumnHeadersVisible = False
    End Sub

    ''' <summary>
    ''' The article part of the filter, as a WHERE fragment starting with " and ": the chosen item
    ''' and the four group fields (the same conditions AggiornaGrigliaTemp writes inline).
    ''' </summary>
    Function QuerySelezione() As String
        Dim Condizioni As String = ""
        ' The item condition depends on the description box being filled, but it matches the code
        ' box's value. Each value goes through ConvertiInStringa before it is quoted. With only
        ' Campo1 = "ROSSO" the result is " and TabellaArticoli.Campo1 = 'ROSSO' ". With every box
        ' empty it is "".
        If Not DescrizioneArticolo.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Codice = '" & ConvertiInStringa(CodiceArticolo.Text) & "' "
        If Not Campo1.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo1 = '" & ConvertiInStringa(Campo1.Text) & "' "
        If Not Campo2.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo2 = '" & ConvertiInStringa(Campo2.Text) & "' "
        If Not Campo3.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo3 = '" & ConvertiInStringa(Campo3.Text) & "' "
        If Not Campo4.Text = "" Then Condizioni = Condizioni & " and TabellaArticoli.Campo4 = '" & ConvertiInStringa(Campo4.Text) & "' "
        Return Condizioni
    End Function

    ''' <summary>
    ''' The checked choice of Tutti / Movimentati is shown dark, the other grey (the designer's
    ''' colours).
    ''' </summary>
    Sub ColoraCheck()
        If Tutti.Checked Then
            Tutti.ForeColor = Color.FromArgb(64, 64, 64)
            SoloMovimentati.ForeColor = Color.Silver
        Else
            Tutti.ForeColor = Color.Silver
            SoloMovimentati.ForeColor = Color.FromArgb(64, 64, 64)
        End If
    End Sub

    ''' <summary>
    ''' Fills the two warehouse combos in parallel; the movements are always of one warehouse.
    ''' </summary>
    Sub CaricaMagazzini()
        CodiceMagazzino.Items.Clear()
        Magazzino.Items.Clear()
        ' Rows 1 to 99 of VMagazzini are read until the first blank code; column 1 holds the code
        ' and column 2 the description. If no row is found, the current warehouse is added so the
        ' lists are never empty. Both lists then show the current warehouse.
        For l As Integer = 1 To 99
            If VMagazzini(l, 1) = "" Then Exit For
            CodiceMagazzino.Items.Add(VMagazzini(l, 1))
            Magazzino.Items.Add(VMagazzini(l, 2))
        Next
        If CodiceMagazzino.Items.Count = 0 Then
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)
        End If
        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino
    End Sub

    ''' <summary>
    ''' Fills Doc (names) and CodiceDocumento (codes) in the same order, so Doc_SelectedIndexChanged
    ''' can match them by index: a blank entry (all), the document types, then "Manuale" for manual
    ''' stock changes.
    ''' </summary>
    Sub CaricaDocumenti()
        ' ConnessioneDB must already be open here, because the command runs on it without opening
        ' it.
        Dim Comando As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Doc.Items.Clear()
        CodiceDocumento.Items.Clear()
        Doc.Items.Add("")
        CodiceDocumento.Items.Add("")
        Comando.CommandText = "Select Codice, Documento from TabellaTipiDiDocumenti where Attivo = 1 order by Ordinamento"
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader
        Do While Reader.Read
            ' A null code or name becomes "", so both lists stay the same length and stay aligned
            ' by index.
            CodiceDocumento.Items.Add(IIf(IsDBNull(Reader("Codice")), "", Reader("Codice")))
            Doc.Items.Add(IIf(IsDBNull(Reader("Documento")), "", Reader("Documento")))
        Loop
        Reader.Close()
        Comando.Dispose()
        ' The two fixed entries, inventory and manual stock change, come after the database rows
        ' and are added to both lists in the same order.
        CodiceDocumento.Items.Add("INV")
        Doc.Items.Add("Inventario")
        CodiceDocumento.Items.Add("Manuale")
        Doc.Items.Add("Modifica manuale giacenza")
    End Sub

End Class
