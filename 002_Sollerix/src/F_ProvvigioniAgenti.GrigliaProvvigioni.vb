' Lists agent commission movements in a grid, filtered by the form's fields, and keeps the
' window's size and two settings between sessions. On Load the form sets its title and grid fonts
' and restores the hide-paid option. It also sets the start date, runs the loading routines and
' finally calls AggiornaGriglia. AggiornaGriglia joins a fixed SELECT with QueryGenerale's filter
' fragment, fills a DataSet through ConnessioneDB and binds it to eight hand-built columns before
' totals and colouring run. On closing, the form stores its settings and size, and Shown later
' reapplies the size from ResizeForm.ini in the shared folder.
Partial Public Class F_ProvvigioniAgenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shown fires after Load, so the grid is already filled when the size changes. Nothing happens
    ''' unless the ini file exists. Full = "No" applies the stored Width and Height and centres the
    ''' form, "Si" maximizes it, and any other value keeps the designer size.
    ''' </summary>
    Private Sub F_ProvvigioniAgenti_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centring uses integer division: a 1000-pixel working-area height and a 600-pixel
                ' form give Top = 500 - 300 = 200.
                Me.Top = (My.Computer.Screen.WorkingArea.Height \ 2) - (Me.Height \ 2)
                Me.Left = (My.Computer.Screen.WorkingArea.Width \ 2) - (Me.Width \ 2)
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub


    ''' <summary>
    ''' Every condition starts with " and ", so the result has to be appended after a WHERE that
    ''' already holds a condition, as AggiornaGriglia does with "Indice &gt; 0". With all fields
    ''' empty and no valid date, it returns an empty string and nothing is filtered.
    ''' </summary>
    Public Function QueryGenerale() As String
        Dim StringaQuery As String = ""
        ' At most one of these three lines fires. A valid Dal and Al give a closed range, either
        ' one alone gives a one-sided bound, and neither valid adds no date condition.
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then StringaQuery = StringaQuery & " and DataDocumento >= datevalue( '" & Dal.Text & "')  and DataDocumento <= datevalue( '" & Al.Text & "') "
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) = False Then StringaQuery = StringaQuery & " and DataDocumento >= datevalue( '" & Dal.Text & "') "
        If IsDateCris(Dal.Text) = False And IsDateCris(Al.Text) Then StringaQuery = StringaQuery & " and DataDocumento <= datevalue( '" & Al.Text & "') "

        If CodiceAnagrafica.Text <> "" Then
            StringaQuery = StringaQuery & " and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        End If

        If Comune.Text <> "" Then
            ' Comune and Provincia are wrapped in % on both sides, so a partial text matches; the
            ' code, document and agent filters below need an exact match.
            StringaQuery = StringaQuery & " and Comune like '%" & ConvertiInStringa(Comune.Text) & "%' "
        End If

        If Provincia.Text <> "" Then
            StringaQuery = StringaQuery & " and Provincia like '%" & ConvertiInStringa(Provincia.Text) & "%' "
        End If

        If CodiceDocumento.Text <> "" Then
            StringaQuery = StringaQuery & " and CodiceDocumento = '" & ConvertiInStringa(CodiceDocumento.Text) & "'"
        End If

        If CodiceAgente.Text <> "" Then
            StringaQuery = StringaQuery & " and CodiceAgente = '" & ConvertiInStringa(CodiceAgente.Text) & "'"
        End If

        Return StringaQuery
    End Function

    Private Sub F_ProvvigioniAgenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors from closing the preview form are ignored so the settings below are still saved;
        ' GoTo 0 restores normal error handling for the rest of the handler.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        On Error GoTo 0

        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the checkbox is stored as an
        ' integer, and Load reads it back through Converti10.
        ScriviVarInteger("F_ProvvigioniAgenti_NascondiProvvigioniPagate", NascondiProvvigioniPagate.Checked.GetHashCode)
        ScriviVarString("F_ProvvigioniAgenti_CodiceDocumento", CodiceDocumento.Text)

        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    End Sub

    Private Sub F_ProvvigioniAgenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Provvigioni Agenti"
        ' For SQLServerRemoto, and any other value, the title gets no company name.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)

            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)

            Case "SQLServerRemoto"

        End Select

        Me.Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Me.Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.Griglia.DefaultCellStyle.ForeColor = Color.Black
        Me.GrigliaDettaglio.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Me.GrigliaDettaglio.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Me.GrigliaDettaglio.DefaultCellStyle.ForeColor = Color.Black

        NascondiProvvigioniPagate.Checked = Converti10(LeggiVarInteger("F_ProvvigioniAgenti_NascondiProvvigioniPagate"))
        ' Dal defaults to 1 January of the current year and Al is left as it is, so the first load
        ' shows movements from the start of the year on. This must come before AggiornaGriglia,
        ' which reads it through QueryGenerale.
        Me.Dal.Text = "01/01/" & DateAndTime.Year(Now.Date)
        CaricaAgenti()
        CaricaDocumenti()
        CaricaComboRagioneSociale()
        AggiornaGriglia()

    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub
    Sub AggiornaGriglia()
        Dim StringaQuery As String

        ' The grid is hidden, unbound and stripped of columns so each refresh starts from zero
        ' columns before the eight below are inserted. With AutoGenerateColumns off, the other
        ' fields returned by Select * stay in the DataView but get no column.
        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False

        ' "Indice > 0" is a base condition for QueryGenerale's " and " fragments. The sort puts
        ' the newest document first.
        StringaQuery = "Select * From TabellaMovimentiAgenti WHERE Indice > 0 " & QueryGenerale()
        If NascondiProvvigioniPagate.Checked = True Then StringaQuery = StringaQuery & " and ProvvigionePagata = 0 "
        StringaQuery = StringaQuery & " order by DataDocumento DESC, NumeroDocumento DESC "
        ' With the cloud archive the query is passed through TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then StringaQuery = TraduciQueryPerSQL(StringaQuery)
        Try
            Dim ds As New DataSet()
            Dim da As New OleDb.OleDbDataAdapter(StringaQuery, ConnessioneDB)
            da.Fill(ds, "TabellaMovimentiAgenti")

            Dim TextColumnQ As New DataGridViewTextBoxColumn()
            TextColumnQ.DataPropertyName = "Indice"
            TextColumnQ.HeaderText = "Indice"
            TextColumnQ.Name = "Indice"
            Dim TextColumnA As New DataGridViewTextBoxColumn()
            TextColumnA.DataPropertyName = "DescrizioneLungaAgente"
            TextColumnA.HeaderText = "Agente"
            TextColumnA.Name = "DescrizioneLungaAgente"
            TextColumnA.Width = 180

            Dim TextColumnP As New DataGridViewTextBoxColumn()
            TextColumnP.DataPropertyName = "IndiceDocumento"
            TextColumnP.HeaderText = "IndiceDocumento"
            TextColumnP.Name = "IndiceDocumento"
            TextColumnP.Width = 200

            Dim TextColumnD As New DataGridViewTextBoxColumn()
            TextColumnD.DataPropertyName = "DescrizioneLungaDocumento"
            TextColumnD.HeaderText = "Documento"
            TextColumnD.Name = "DescrizioneLungaDocumento"
            TextColumnD.Width = 300
            TextColumnD.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            Dim TextColumnC As New DataGridViewTextBoxColumn()
            TextColumnC.DataPropertyName = "DescrizioneLungaCliente"
            TextColumnC.HeaderText = "Cliente"
            TextColumnC.Name = "DescrizioneLungaCliente"
            TextColumnC.Width = 240

            Dim TextColumnIP As New DataGridViewTextBoxColumn()
            TextColumnIP.DataPropertyName = "Provvigione"
            TextColumnIP.HeaderText = "Provvigione"
            TextColumnIP.Name = "Provvigione"
            TextColumnIP.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            TextColumnIP.DefaultCellStyle.Format = g_FormatoValuta
            TextColumnIP.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            TextColumnIP.DefaultCellStyle.BackColor = Color.WhiteSmoke
            TextColumnIP.Width = 85

            Dim TextColumnIM As New DataGridViewTextBoxColumn()
            TextColumnIM.DataPropertyName = "ProvvigioneMaturata"
            TextColumnIM.HeaderText = "Maturata"
            TextColumnIM.Name = "ProvvigioneMaturata"
            TextColumnIM.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            TextColumnIM.DefaultCellStyle.Format = g_FormatoValuta
            TextColumnIM.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
            ' The Maturata column takes the background of the TotaleProvvigioniMaturate box, tying
            ' the column to that total.
            TextColumnIM.DefaultCellStyle.BackColor = TotaleProvvigioniMaturate.BackColor
            TextColumnIM.Width = 85

            Dim CheckBoxPagato As New DataGridViewCheckBoxColumn()
            CheckBoxPagato.DataPropertyName = "ProvvigionePagata"
            CheckBoxPagato.HeaderText = "Pagata"
            CheckBoxPagato.Name = "ProvvigionePagata"
            CheckBoxPagato.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            CheckBoxPagato.DefaultCellStyle.BackColor = Color.WhiteSmoke
            CheckBoxPagato.Width = 60

            ' These positions are relied on elsewhere: columns 0 and 2 are hidden below, the loop
            ' runs 0 to 7, and the mouse handlers treat column 7 as Pagata.
            Griglia.Columns.Insert(0, TextColumnQ)
            Griglia.Columns.Insert(1, TextColumnA)
            Griglia.Columns.Insert(2, TextColumnP)
            Griglia.Columns.Insert(3, TextColumnD)
            Griglia.Columns.Insert(4, TextColumnC)
            Griglia.Columns.Insert(5, TextColumnIP)
            Griglia.Columns.Insert(6, TextColumnIM)
            Griglia.Columns.Insert(7, CheckBoxPagato)

            Griglia.DataSource = ds.Tables("TabellaMovimentiAgenti").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        Finally

        End Try

        Me.Griglia.Columns(0).Visible = False
        Me.Griglia.Columns(2).Visible = False
        Griglia.PerformLayout() ' Mono: the fill column is sized again only on a layout
        ' Sorting is turned off for all eight columns, so rows keep the order set by the query.
        For I As Integer = 0 To 7
            Me.Griglia.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' These run only after a successful bind, since the Catch exits earlier.
        CalcolaTotaleProvvigioni()
        ColoraProvvigioni()

        IndiceDocumento.Text = ""
        Griglia.Visible = True
        ' ClearSelection leaves no row highlighted after rebinding.
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' Column 7 is the Pagata checkbox, so the hand cursor marks it as clickable. Any other
        ' column, or the row header at index -1, gets the default cursor, which CellMouseLeave
        ' also restores.
        If e.ColumnIndex = 7 Then
            Cursor = Cursors.Hand
            Exit Sub
        End If
        Cursor = Cursors.Default
    End Sub

End Class
