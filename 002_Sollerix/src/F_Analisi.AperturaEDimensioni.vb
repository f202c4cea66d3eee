' Keeps the analysis form's user choices across sessions and builds the layout of its two grids.
' On closing, the window size goes to an INI file in the shared folder, and type, year, selected
' name, chart-style toggles and the amount label go through ScriviVarString/ScriviVarInteger. On
' load, the combos are filled first, then saved values are restored with the
' NonAggiornareGrigliaEGrafico flag set, and the flag is cleared just before the single
' CaricaGriglia call. CaricaRagioneSociale fills two combos in step, so an item's position links a
' name to its index. DimensionaGriglia and DimensionaGrigliaAnniMesi rebuild a fixed six-column
' layout, and Griglia drops any selection as soon as one appears.
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form

    Private Sub F_Analisi_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        SalvaDimensioniForm()
        ScriviVarString("F_Analisi_Tipo", Tipo.Text)
        ScriviVarString("F_Analisi_Anno", Anno.Text)
        ' The placeholder is stored as an empty string, so the next Load skips restoring it and
        ' keeps the placeholder it set itself.
        If RagioneSociale.Text <> "----------------- Seleziona anagrafica -----------------" Then ScriviVarString("F_Analisi_RagioneSociale", RagioneSociale.Text) Else ScriviVarString("F_Analisi_RagioneSociale", "")
        ' Boolean.GetHashCode gives 1 for True and 0 for False, so each checked state is stored as
        ' an integer and read back through Converti10 in Load.
        ScriviVarInteger("F_Analisi_ColonneToolStripMenuItem", ColonneToolStripMenuItem.Checked.GetHashCode)
        ScriviVarInteger("F_Analisi_LineeToolStripMenuItem", LineeToolStripMenuItem.Checked.GetHashCode)
        ScriviVarInteger("F_Analisi_AreaToolStripMenuItem", AreaToolStripMenuItem.Checked.GetHashCode)
        ScriviVarInteger("F_Analisi_VisualizzaImportiSuGraficoToolStripMenuItem", VisualizzaImportiSuGrafico.Checked.GetHashCode)
        ScriviVarString("F_Analisi_LabelImponibileIvato", LabelImponibileIvato.Text)

    End Sub

    Private Sub F_Analisi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Analisi"
        ' Only the two named backends add the company name to the title; any other value of
        ' g_TipoDatabaseUtilizzato leaves the plain title.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        Griglia.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Drawing.Color.Black
        Griglia.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        Griglia.ColumnHeadersDefaultCellStyle.ForeColor = Drawing.Color.Black

        ' Mid from position 1 for Len-1 characters drops the last character of each field name, so
        ' "Zona:" would show as "Zona ...". Each g_NomeCampoN must be non-empty, because Mid
        ' rejects a negative length.
        LabelCampo1Anagrafiche.Text = Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1) & " ..."
        LabelCampo2Anagrafiche.Text = Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1) & " ..."
        LabelCampo3Anagrafiche.Text = Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1) & " ..."
        LabelCampo4Anagrafiche.Text = Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1) & " ..."
        LabelCampo5Anagrafiche.Text = Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1) & " ..."
        LabelCampo6Anagrafiche.Text = Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1) & " ..."
        LabelCampo7Anagrafiche.Text = Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1) & " ..."
        LabelCampo8Anagrafiche.Text = Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1) & " ..."
        LabelCampo9Anagrafiche.Text = Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1) & " ..."

        ' Six entries, current year first and going down, one per loop pass from I = 0 to 5.
        For I = 0 To 5
            Anno.Items.Add(Year(Now) - I)
        Next I

        TotaleGriglia.BackColor = Drawing.Color.White
        TotaleGriglia.ForeColor = Drawing.Color.Black

        ' CaricaRagioneSociale blanks RagioneSociale.Text, so it has to run before the defaults
        ' and saved values below are written into that combo.
        CaricaRagioneSociale()
        CaricaRiferimenti()

        ' Stays True while defaults and saved values are assigned to Tipo, Anno, RagioneSociale
        ' and the menu items, and is reset before the explicit CaricaGriglia at the end.
        NonAggiornareGrigliaEGrafico = True

        Tipo.Text = "Vendite"
        Anno.Text = Year(Today)
        RagioneSociale.Text = "----------------- Seleziona anagrafica -----------------"

        If LeggiVarString("F_Analisi_Tipo") <> "" Then Tipo.Text = LeggiVarString("F_Analisi_Tipo")
        ' A saved "Tutti" is not restored, so the year falls back to the current one set just
        ' above.
        If LeggiVarString("F_Analisi_Anno") <> "" And LeggiVarString("F_Analisi_Anno") <> "Tutti" Then Anno.Text = LeggiVarString("F_Analisi_Anno")
        If LeggiVarString("F_Analisi_RagioneSociale") <> "" Then RagioneSociale.Text = LeggiVarString("F_Analisi_RagioneSociale")

        ColonneToolStripMenuItem.Checked = Converti10(LeggiVarInteger("F_Analisi_ColonneToolStripMenuItem"))
        LineeToolStripMenuItem.Checked = Converti10(LeggiVarInteger("F_Analisi_LineeToolStripMenuItem"))
        AreaToolStripMenuItem.Checked = Converti10(LeggiVarInteger("F_Analisi_AreaToolStripMenuItem"))

        ' If all three chart styles were saved unchecked, or nothing was saved, columns are
        ' checked so at least one style is always active.
        If ColonneToolStripMenuItem.Checked = False And LineeToolStripMenuItem.Checked = False And AreaToolStripMenuItem.Checked = False Then ColonneToolStripMenuItem.Checked = True
        VisualizzaImportiSuGrafico.Checked = Converti10(LeggiVarInteger("F_Analisi_VisualizzaImportiSuGraficoToolStripMenuItem"))
        LabelImponibileIvato.Text = LeggiVarString("F_Analisi_LabelImponibileIvato")
        ' Without a saved label, the default amount label is used, and DimensionaGrigliaAnniMesi
        ' copies it into its headers.
        If LabelImponibileIvato.Text = "" Then LabelImponibileIvato.Text = "Tot. dovuto"

        NonAggiornareGrigliaEGrafico = False
        CaricaGriglia()

    End Sub

    Public Sub CaricaRagioneSociale()

        ' Any failing step, such as the query or the reads, is skipped silently, and the combos
        ' may then hold only the placeholder entries added below.
        On Error Resume Next

        Dim Cmd As OleDbCommand = New OleDbCommand
        Dim Reader As OleDbDataReader
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()

        ' Index 0 of both combos is a placeholder, with a blank index paired to the "Seleziona
        ' anagrafica" text, and Load and FormClosing compare against this exact text.
        RagioneSociale.Items.Add("----------------- Seleziona anagrafica -----------------")
        IndiceAnagrafica.Items.Add("")

        ' Rows with Indice zero or below are excluded, and rows are sorted by name. The text is
        ' kept in the global g_Comando before it is run.
        g_Comando = "Select Indice, RagioneSociale FROM TabellaAnagrafiche " & _
                    "WHERE Indice > 0 " & _
                    "order by RagioneSociale "

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB

        Reader = Cmd.ExecuteReader
        If Reader IsNot Nothing AndAlso Reader.HasRows Then
            Do While Reader.Read()
                ' Each row adds one item to both combos, so item i of RagioneSociale always
                ' belongs to item i of IndiceAnagrafica.
                IndiceAnagrafica.Items.Add(Reader("Indice"))
                RagioneSociale.Items.Add(Reader("RagioneSociale"))
            Loop
        End If
        ' If ExecuteReader failed, Reader is Nothing, and the error this Close raises is passed
        ' over by Resume Next.
        Reader.Close()

        On Error GoTo 0

    End Sub

    Sub SalvaDimensioniForm()
        ' Width and height are stored only for a normal or minimized window. A maximized window
        ' instead removes the stored file, so no old size is left behind.
        If Me.WindowState <> FormWindowState.Maximized Then
            ScriviSuIni(g_CartellaCondivisa & "\ResizeFormAnalisi.ini", "ResizeFormAnalisi", "FormAnalisiWidth", Me.Width, False)
            ScriviSuIni(g_CartellaCondivisa & "\ResizeFormAnalisi.ini", "ResizeFormAnalisi", "FormAnalisiHeight", Me.Height, False)
        Else
            ' Dir returns an empty string when the file is absent, so File.Delete runs only on a
            ' file that exists.
            If Dir(g_CartellaCondivisa & "\ResizeFormAnalisi.ini", FileAttribute.Normal) <> "" Then File.Delete(g_CartellaCondivisa & "\ResizeFormAnalisi.ini")
        End If
    End Sub

    Sub DimensionaGriglia()
        Dim ColCheckBoxStampa As New DataGridViewCheckBoxColumn
        Dim ColText1 As DataGridViewTextBoxColumn
        Dim ColText2 As DataGridViewTextBoxColumn
        Dim ColDoc As DataGridViewTextBoxColumn
        Dim Col3 As DataGridViewTextBoxColumn
        Dim Col4 As DataGridViewTextBoxColumn
        Dim I As Integer

        ' The grid is hidden and unbound while its columns are replaced, then shown again at the
        ' end.
        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        Griglia.ColumnCount = 0
        Griglia.Refresh()

        ColCheckBoxStampa.HeaderText = ""
        ColCheckBoxStampa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColCheckBoxStampa.Width = 30

        ColText1 = New DataGridViewTextBoxColumn()
        ColText1.HeaderText = "Anno"
        ColText1.DefaultCellStyle.ForeColor = Color.Gray
        ColText1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColText1.Width = 60

        ColText2 = New DataGridViewTextBoxColumn()
        ColText2.HeaderText = "Mese"
        ' Only the month column fills the leftover width; the other columns keep fixed pixel
        ' widths.
        ColText2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ColDoc = New DataGridViewTextBoxColumn()
        ColDoc.HeaderText = "Vendite"
        ColDoc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColDoc.Width = 115

        Col3 = New DataGridViewTextBoxColumn()
        Col3.HeaderText = "Acquisti"
        Col3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col3.Width = 115

        Col4 = New DataGridViewTextBoxColumn()
        Col4.HeaderText = "Saldo"
        Col4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col4.Width = 115

        ' Inserting at explicit positions 0 to 5 fixes the order: checkbox, year, month, sales,
        ' purchases, balance.
        Griglia.Columns.Insert(0, ColCheckBoxStampa)
        Griglia.Columns.Insert(1, ColText1)
        Griglia.Columns.Insert(2, ColText2)
        Griglia.Columns.Insert(3, ColDoc)
        Griglia.Columns.Insert(4, Col3)
        Griglia.Columns.Insert(5, Col4)

        ' Every column is made unsortable, so the rows keep the order in which they are loaded.
        For I = 0 To Griglia.ColumnCount - 1
            Griglia.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        Griglia.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the same six positions as DimensionaGriglia, but without hiding the grid. All three
    ''' amount columns take their header from LabelImponibileIvato at build time, so a label change
    ''' shows only after the next rebuild.
    ''' </summary>
    Sub DimensionaGrigliaAnniMesi()
        Dim ColCheckBoxStampa As New DataGridViewCheckBoxColumn
        Dim ColText2 As DataGridViewTextBoxColumn
        Dim ColText1 As DataGridViewTextBoxColumn
        Dim ColDoc As DataGridViewTextBoxColumn
        Dim Col3 As DataGridViewTextBoxColumn
        Dim Col4 As DataGridViewTextBoxColumn
        Dim I As Integer

        GrigliaAnniMesi.DataSource = Nothing
        GrigliaAnniMesi.RowCount = 1
        GrigliaAnniMesi.ColumnCount = 0
        GrigliaAnniMesi.Refresh()

        ColCheckBoxStampa.HeaderText = ""
        ColCheckBoxStampa.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColCheckBoxStampa.Width = 30

        ColText1 = New DataGridViewTextBoxColumn()
        ColText1.HeaderText = "Anno"
        ColText1.DefaultCellStyle.ForeColor = Color.Gray
        ColText1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ColText1.Width = 60

        ColText2 = New DataGridViewTextBoxColumn()
        ColText2.HeaderText = "Mese"
        ColText2.Width = 70

        ColDoc = New DataGridViewTextBoxColumn()
        ColDoc.HeaderText = LabelImponibileIvato.Text
        ColDoc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ColDoc.Width = 115

        Col3 = New DataGridViewTextBoxColumn()
        Col3.HeaderText = LabelImponibileIvato.Text
        Col3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col3.Width = 115

        Col4 = New DataGridViewTextBoxColumn()
        Col4.HeaderText = LabelImponibileIvato.Text
        Col4.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Col4.Width = 115

        GrigliaAnniMesi.Columns.Insert(0, ColCheckBoxStampa)
        GrigliaAnniMesi.Columns.Insert(1, ColText1)
        GrigliaAnniMesi.Columns.Insert(2, ColText2)
        GrigliaAnniMesi.Columns.Insert(3, ColDoc)
        GrigliaAnniMesi.Columns.Insert(4, Col3)
        GrigliaAnniMesi.Columns.Insert(5, Col4)

        For I = 0 To Griglia.ColumnCount - 1
            GrigliaAnniMesi.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

    End Sub

    Private Sub Griglia_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseUp
        ' Together with the SelectionChanged handler, this clears any cell selection right away,
        ' so the grid never shows highlighted rows.
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged
        Griglia.ClearSelection()
    End Sub

End Class
