' Manages the inventory window's lifecycle. On Load it sets the title, fills the warehouse and
' group-field combos, then either loads the inventory another form requested through
' g_IndiceInventario or proposes a new one. Shown restores the saved size from a shared ini file,
' and FormClosing saves it again. Activated restores the grid's scroll position and selected row
' from PrimaRigaVisualizzata and RigaSelezionata. Resize keeps the description column filling the
' extra width.
Imports System.IO

Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form

    Private Sub F_Inventario_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The ini file is optional. "No" applies the stored size and centres the form, "Si"
        ' maximizes it, and any other value keeps the designer size.
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Integer division centres the form: a working area 1080 high and a form 700 high
                ' give Top = 540 - 350 = 190.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    Private Sub F_Inventario_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so returning from another form brings
        ' back the previous grid position.
        ReimpostaPosizioneGriglia()
    End Sub

    Sub ReimpostaPosizioneGriglia()
        ' Errors such as a saved row index beyond the current row count are skipped, so the
        ' remaining steps still run.
        On Error Resume Next

        ' Zero means nothing was saved, so row 0 is never restored explicitly.
        If PrimaRigaVisualizzata <> 0 Then Griglia.FirstDisplayedScrollingRowIndex = PrimaRigaVisualizzata
        If RigaSelezionata <> 0 Then
            Griglia.Focus()
            Griglia.Rows(RigaSelezionata).Selected = True
            IndiceSelezione.Text = Griglia.Rows(RigaSelezionata).Cells(0).FormattedValue
            Griglia.Focus()
        End If

        On Error GoTo 0
    End Sub

    Private Sub F_Inventario_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The column is the form width minus 1000: a 1280-wide form gives 280, and each extra
        ' pixel widens the column by one.
        ColumnDescrizione.Width = Me.Width - 1280 + 280
    End Sub

    Private Sub F_Inventario_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors from closing the preview or saving the size are ignored, so closing is never
        ' blocked.
        On Error Resume Next

        F_AnteprimaDiStampa.Close()
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

        On Error GoTo 0
    End Sub

    Private Sub F_Inventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Inventario"
        ' Other database types get no company suffix in the title.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        Griglia.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        CaricaMagazzini()
        CaricaCampo(Campo1, "Campo1")
        CaricaCampo(Campo2, "Campo2")
        CaricaCampo(Campo3, "Campo3")
        CaricaCampo(Campo4, "Campo4")
        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo

        ' An inventory asked for by another form (F_ElencoInventari, F_MovimentiArticolo) is loaded;
        ' otherwise a new one is proposed.
        If g_IndiceInventario <> 0 Then
            PulisciCampi()
            Indice.Text = g_IndiceInventario
            CaricaInventario()
            ' Resetting the request means a later plain opening proposes a new inventory.
            g_IndiceInventario = 0
        Else
            PulisciCampi()
            ProponiNumeroInventario()
            AggiornaGriglia()
        End If

        ' Cleared last so that field changes made while loading do not count as user edits.
        Modificato = False

    End Sub

    ''' <summary>
    ''' Fills the two warehouse combos in parallel (same index, same warehouse), as F_Magazzino does
    ''' but without "Tutti": an inventory is always of one warehouse.
    ''' </summary>
    Sub CaricaMagazzini()
        CodiceMagazzino.Items.Clear()
        Magazzino.Items.Clear()
        ' Rows 1 to 99 are read and reading stops at the first empty code. Column 1 holds the code
        ' and column 2 the description.
        For l As Integer = 1 To 99
            If VMagazzini(l, 1) = "" Then Exit For
            CodiceMagazzino.Items.Add(VMagazzini(l, 1))
            Magazzino.Items.Add(VMagazzini(l, 2))
        Next
        ' An empty table still leaves the current global warehouse selectable.
        If CodiceMagazzino.Items.Count = 0 Then
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)
        End If
        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino
    End Sub

    ''' <summary>
    ''' Reloads one group-field combo with the distinct values of TabellaArticoli (as
    ''' F_MovimentiMagazzino.CaricaCampo1), keeping the typed text.
    ''' </summary>
    Sub CaricaCampo(ByVal Combo As ComboBox, ByVal NomeCampo As String)
        ' Any error jumps to FineCaricamento, leaving whatever items were already added.
        On Error GoTo FineCaricamento
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader
        ' The typed text is saved before Items.Clear and put back afterwards.
        Dim ValoreAttuale As String = Combo.Text
        Combo.Items.Clear()
        Combo.Text = ValoreAttuale
        ' GROUP BY yields distinct non-empty values in sorted order: "B", "A", "A", "" becomes A,
        ' B.
        MyCommand.CommandText = "Select " & NomeCampo & " FROM TabellaArticoli WHERE " & NomeCampo & " <> '' group by " & NomeCampo & " order by " & NomeCampo
        MyCommand.Connection = ConnessioneDB
        MyReader = MyCommand.ExecuteReader
        Do While MyReader.Read
            Combo.Items.Add(MyReader.Item(NomeCampo))
        Loop
FineCaricamento:
        ' Runs on both the normal and the error path. MyReader stays Nothing if ExecuteReader
        ' failed.
        If MyReader IsNot Nothing Then MyReader.Close()
        On Error GoTo 0
    End Sub

End Class
