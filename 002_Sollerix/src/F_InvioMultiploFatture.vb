' Lists documents flagged for XML invoice export, filtered by customer, date range and send state,
' and exports or sends the rows the user ticks. Every filter change ends in AggiornaGriglia, which
' rebuilds the query and the grid columns from scratch. Ticks live only in the unbound checkbox
' column at index 11, and the hidden column 0 carries the record index that export and send pass
' on. Esporta_Click and InviaFattureSelezionate follow the same loop: for each ticked row they set
' shared globals, show F_EsportazioneInvioXML, then report from the error log file.
Imports System.IO
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class F_InvioMultiploFatture
    ''' <summary>
    ''' Last count of ticked rows, stored by CompilaLabelDocumentiVisualizzati; Esporta_Click writes
    ''' it into its log entry, so that entry shows the count as of the last label refresh.
    ''' </summary>
    Dim NumeroDocumentiSelezionatiTMP As Integer
    ''' <summary>
    ''' Kept as a field, not a local like the other columns, so the resize handler can reach the
    ''' same column object that AggiornaGriglia re-inserts on every refresh.
    ''' </summary>
    Dim ColumnRagioneSociale As New DataGridViewTextBoxColumn

    Public Sub New()
        InitializeComponent()
        ' Invia has no Handles clause, so this line is what connects the button to its click
        ' handler.
        AddHandler Invia.Click, AddressOf Invia_Click
    End Sub

    Private Sub F_InvioMultiploFatture_Resize(sender As Object, e As System.EventArgs)
        ' The column grows one pixel for each pixel of form width: a 1280-wide form gives 392, a
        ' 1400-wide form gives 512.
        ColumnRagioneSociale.Width = Me.Width - 1280 + 392
    End Sub

    Private Sub F_InvioMultiploFatture_Shown(sender As Object, e As System.EventArgs)
        ' Without the ini file, or when its Full key is neither "No" nor "Si", the form keeps its
        ' designer size and state.
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then
            'leggo da file .ini il valore del resize
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centres the form on the working area with integer division: a 1000-pixel-high
                ' form on a 1040-pixel working area gets Top = 520 - 500 = 20.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
    End Sub

    Private Sub F_InvioMultiploFatture_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' Errors while closing the preview or saving the size are ignored, so neither can stop the
        ' form from closing.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
        On Error GoTo 0
    End Sub

    Private Sub F_InvioMultiploFatture_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        'imposto il testo della form
        Me.Text = "Sollerix" & "    -    " & "Invio / Esportazione Multipla Fatture XML"
        'carico sollerix e visualizzo il nome azienda 
        Select Case g_TipoDatabaseUtilizzato
            ' The window title shows the company as the Access file name without extension, or as
            ' the local SQL Server database name; any other database type adds nothing.
            Case "Access"
                Me.Text += "    -    Azienda: " & ControlChars.Quote & Path.GetFileNameWithoutExtension(g_DBNome) & ControlChars.Quote
            Case "SQLServerLocale"
                Me.Text += "    -    Azienda: " & ControlChars.Quote & g_NomeDatabaseSQLLocale & ControlChars.Quote
        End Select

        'listview font
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        CaricaComboRagioneSociale()
        ' The start filter defaults to the first of January of the current year, so the first load
        ' shows only this year's documents.
        Dal.Text = "01/01/" & Now.Year

        ' Must come after the combo and the Dal default, because the query reads both fields.
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Places the select-all and deselect-all controls over the checkbox column: at form width 1280
    ''' they sit at x 908 and 928, or 925 and 945 when the visible columns reach within 5 pixels of
    ''' the grid width.
    ''' </summary>
    Sub PosizionaCheckDiSelezione()
        'testo barretta all'interno giuste
        If Griglia.Columns.GetColumnsWidth(DataGridViewElementStates.Visible) < Griglia.Width - 5 Then
            DeselezionaTutti.Location = New System.Drawing.Point(Me.Width - 1280 + 908, 12)
            SelezionaTutti.Location = New System.Drawing.Point(Me.Width - 1280 + 928, 12)
        Else
            DeselezionaTutti.Location = New System.Drawing.Point(Me.Width - 1280 + 908 + 17, 12)
            SelezionaTutti.Location = New System.Drawing.Point(Me.Width - 1280 + 928 + 17, 12)
        End If
    End Sub

    ''' <summary>
    ''' Only the exact strings "Blocca" and "Sblocca" do anything; any other value leaves the
    ''' controls as they are.
    ''' </summary>
    Sub BloccaSbloccaCampi(CosaFare As String)
        Select Case CosaFare
            Case "Blocca"
                GroupBox2.Enabled = False
                GroupBox3.Enabled = False
                GroupBox5.Enabled = False
                GroupBox4.Enabled = False
                Invia.Enabled = False
                Chiudi.Enabled = False
            Case "Sblocca"
                GroupBox2.Enabled = True
                GroupBox3.Enabled = True
                GroupBox5.Enabled = True
                GroupBox4.Enabled = True
                Invia.Enabled = True
                Chiudi.Enabled = True
        End Select
    End Sub

    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    Sub PulisciCampiRagioneSociale()
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""
    End Sub

    Sub PulisciCampiDate()
        Dal.Text = ""
        Al.Text = ""
    End Sub

    Sub CompilaLabelDocumentiVisualizzati()
        ' The export and send buttons are enabled only while at least one row is ticked.
        NumeroDocumentiSelezionatiTMP = NumeroDocumentiSelezionati()
        If NumeroDocumentiSelezionatiTMP > 0 Then
            DocumentiVisualizzati.Text = "Documenti visualizzati: " & Griglia.RowCount & " / " & "Documenti selezionati: " & NumeroDocumentiSelezionatiTMP
            DocumentiVisualizzati.ForeColor = Color.Green
            Invia.Enabled = True
            Esporta.Enabled = True
        Else
            DocumentiVisualizzati.Text = "Documenti visualizzati: " & Griglia.RowCount
            DocumentiVisualizzati.ForeColor = Color.DimGray
            Invia.Enabled = False
            Esporta.Enabled = False
        End If
    End Sub

    Sub AggiornaGriglia()
        Dim Colonnina As Integer

        ' Hiding the grid and detaching the data source first lets the columns be dropped and
        ' rebuilt without drawing half-built states; dropping the columns also discards every
        ' tick, since the checkbox column is not bound to data.
        Griglia.Visible = False
        Griglia.DataSource = Nothing
        Griglia.RowCount = 1
        ' Mono moves a current cell of the shown grid into a column being removed: none is kept.
        Griglia.CurrentCell = Nothing
        Griglia.ColumnCount = 0
        Griglia.Refresh()
        Griglia.AutoGenerateColumns = False

        ' Only documents whose parameter row has EsportazioneXML = 1 are listed; each further
        ' filter is appended with " and ".
        Dim Comando As String = "Select * From TabellaDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaDocumenti.CodiceDocumento  WHERE EsportazioneXML = 1 "

        ' The customer filter uses the code field, not the name, so a name typed without a loaded
        ' record filters nothing.
        If CodiceAnagrafica.Text <> "" Then
            Comando = Comando + " and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        End If
        ' Both dates valid gives an inclusive range; one valid date gives an open-ended bound; a
        ' date that IsDateCris rejects counts as absent.
        If IsDateCris(Dal.Text) = True And IsDateCris(Al.Text) = True Then
            Comando = Comando + " and DataDocumento >= datevalue( '" & Dal.Text & "') " & " and DataDocumento <= datevalue( '" & Al.Text & "') "
        ElseIf IsDateCris(Dal.Text) = True And IsDateCris(Al.Text) = False Then
            Comando = Comando + " and DataDocumento >= datevalue( '" & Dal.Text & "') "
        ElseIf IsDateCris(Dal.Text) = False And IsDateCris(Al.Text) = True Then
            Comando = Comando + " and DataDocumento <= datevalue( '" & Al.Text & "') "
        ElseIf IsDateCris(Dal.Text) = False And IsDateCris(Al.Text) = False Then
            ' With neither date valid the query still applies a fixed lower bound instead of
            ' listing every document.
            Comando = Comando + " and DataDocumento >= datevalue('01/01/2019') "
        End If

        ' Keeps only documents whose send progressive is empty or null, so documents already sent
        ' drop out of the list.
        If SoloDaInviare.Checked = True Then
            Comando = Comando + " and (ProgressivoInvioFEInviato = '' or isnull(ProgressivoInvioFEInviato)) "
        End If
        ' Newest documents come first; documents with the same date are ordered by descending
        ' index.
        Comando = Comando + " ORDER BY DataDocumento Desc, TabellaDocumenti.Indice Desc  "

        ' For the cloud archive the query text is rewritten by TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud Then
            Comando = TraduciQueryPerSQL(Comando)
        End If

        Try
            'riempio griglia
            Dim objRs As New DataSet
            Dim ObjDs As New OleDbDataAdapter(Comando, ConnessioneDB)
            ObjDs.Fill(objRs, "TabellaDocumenti")

            Dim ColumnIndice As New DataGridViewTextBoxColumn
            ' The two query paths name the index column differently, plain Indice in the
            ' translated query and table-qualified in the Access one, so the column's
            ' DataPropertyName must follow that path or column 0 stays empty.
            If g_ArchivioinCloud Then
                ColumnIndice.DataPropertyName = "Indice"
                ColumnIndice.HeaderText = "Indice"
                ColumnIndice.Name = "Indice"
            Else
                ColumnIndice.DataPropertyName = "TabellaDocumenti.Indice"
                ColumnIndice.HeaderText = "Indice"
                ColumnIndice.Name = "TabellaDocumenti.Indice"
            End If

            Colonnina = 1

            Dim ColumnCodiceDocumento As New DataGridViewTextBoxColumn
            ColumnCodiceDocumento.DataPropertyName = "CodiceDocumento"
            ColumnCodiceDocumento.HeaderText = "Codice"
            ColumnCodiceDocumento.Name = "CodiceDocumento"
            ColumnCodiceDocumento.DefaultCellStyle.BackColor = Dal.BackColor
            ColumnCodiceDocumento.Width = 60

            Dim ColumnTipoDocumento As New DataGridViewTextBoxColumn
            ColumnTipoDocumento.DataPropertyName = "TipoDocumento"
            ColumnTipoDocumento.HeaderText = "Tipo"
            ColumnTipoDocumento.Name = "TipoDocumento"
            ColumnTipoDocumento.DefaultCellStyle.BackColor = Dal.BackColor
            ColumnTipoDocumento.Width = 120

            Dim ColumnNumeroDocumento As New DataGridViewTextBoxColumn
            ColumnNumeroDocumento.DataPropertyName = "NumeroDocumento"
            ColumnNumeroDocumento.HeaderText = "N°"
            ColumnNumeroDocumento.Name = "NumeroDocumento"
            ColumnNumeroDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColumnNumeroDocumento.DefaultCellStyle.BackColor = Dal.BackColor
            ColumnNumeroDocumento.Width = 50

            Dim ColumnSerieDocumento As New DataGridViewTextBoxColumn
            ColumnSerieDocumento.DataPropertyName = "SerieDocumento"
            ColumnSerieDocumento.HeaderText = "S."
            ColumnSerieDocumento.Name = "SerieDocumento"
            ColumnSerieDocumento.DefaultCellStyle.BackColor = Dal.BackColor
            ColumnSerieDocumento.Width = 30

            Dim ColumnDataDocumento As New DataGridViewTextBoxColumn
            ColumnDataDocumento.DataPropertyName = "DataDocumento"
            ColumnDataDocumento.HeaderText = "Data"
            ColumnDataDocumento.Name = "DataDocumento"
            ColumnDataDocumento.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ColumnDataDocumento.DefaultCellStyle.BackColor = Dal.BackColor
            ColumnDataDocumento.Width = 90

            Dim ColumnCodiceAnagrafica As New DataGridViewTextBoxColumn
            ColumnCodiceAnagrafica.DataPropertyName = "CodiceAnagrafica"
            ColumnCodiceAnagrafica.HeaderText = "Codice"
            ColumnCodiceAnagrafica.Name = "CodiceAnagrafica"
            ColumnCodiceAnagrafica.Width = 80

            ColumnRagioneSociale.DataPropertyName = "RagioneSociale"
            ColumnRagioneSociale.HeaderText = "Ragione Sociale"
            ColumnRagioneSociale.Name = "RagioneSociale"
            ' Fill mode makes this column take whatever width the fixed-width columns leave over.
            ColumnRagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim ColumnTotaleDaVisualizzareInCercaDocumenti As New DataGridViewTextBoxColumn
            ColumnTotaleDaVisualizzareInCercaDocumenti.DataPropertyName = "TotaleDaVisualizzareInCercaDocumenti"
            ColumnTotaleDaVisualizzareInCercaDocumenti.HeaderText = "Dovuto"
            ColumnTotaleDaVisualizzareInCercaDocumenti.Name = "TotaleDaVisualizzareInCercaDocumenti"
            ColumnTotaleDaVisualizzareInCercaDocumenti.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ColumnTotaleDaVisualizzareInCercaDocumenti.DefaultCellStyle.Format = g_FormatoValuta
            ColumnTotaleDaVisualizzareInCercaDocumenti.DefaultCellStyle.BackColor = Color.WhiteSmoke
            ColumnTotaleDaVisualizzareInCercaDocumenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
            ColumnTotaleDaVisualizzareInCercaDocumenti.Width = 80

            Dim Column_Sdi As New DataGridViewTextBoxColumn
            Column_Sdi.DataPropertyName = "CodiceUfficio"
            Column_Sdi.HeaderText = "Sdi"
            Column_Sdi.Name = "CodiceUfficio"
            Column_Sdi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Column_Sdi.Width = 80

            Dim Column_FEInviato As New DataGridViewTextBoxColumn
            Column_FEInviato.DataPropertyName = "ProgressivoInvioFEInviato"
            Column_FEInviato.HeaderText = "FE"
            Column_FEInviato.Name = "ProgressivoInvioFEInviato"
            Column_FEInviato.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Column_FEInviato.Width = 50

            ' No DataPropertyName: the tick values stay only in the grid, 1 for ticked and 0 for
            ' unticked, and every method here reads them through index 11.
            Dim Column_CheckboxSelezione As New DataGridViewCheckBoxColumn
            Column_CheckboxSelezione.HeaderText = " "
            Column_CheckboxSelezione.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Column_CheckboxSelezione.Width = 40

            ' Insert positions fix the indexes the rest of the code depends on: 0 index, 2 type, 3
            ' number, 4 series, 5 date, 11 checkbox.
            Griglia.Columns.Insert(0, ColumnIndice)
            Griglia.Columns.Insert(1, ColumnCodiceDocumento)
            Griglia.Columns.Insert(2, ColumnTipoDocumento)
            Griglia.Columns.Insert(3, ColumnNumeroDocumento)
            Griglia.Columns.Insert(4, ColumnSerieDocumento)
            Griglia.Columns.Insert(5, ColumnDataDocumento)
            Griglia.Columns.Insert(6, ColumnCodiceAnagrafica)
            Griglia.Columns.Insert(7, ColumnRagioneSociale)
            Griglia.Columns.Insert(8, ColumnTotaleDaVisualizzareInCercaDocumenti)
            Griglia.Columns.Insert(9, Column_Sdi)
            Griglia.Columns.Insert(10, Column_FEInviato)
            Griglia.Columns.Insert(11, Column_CheckboxSelezione)

            ' With AutoGenerateColumns off, only the columns inserted above appear, even though
            ' the query selects every field of both tables.
            Griglia.DataSource = objRs.Tables("TabellaDocumenti").DefaultView

        Catch ex As Exception
            ' A failed query only shows its message; the code below still runs, so the grid comes
            ' back with no rows and the buttons disabled.
            MessageBox.Show(ex.Message)
        Finally

        End Try


        ' The index column stays in the grid but hidden, since export and send read it from
        ' Cells(0).
        If Griglia.ColumnCount > 0 Then Griglia.Columns(0).Visible = False

        '''''Dichiaro i Sort Mode
        For Colonnina = 0 To Griglia.ColumnCount - 1
            ' Sorting is disabled on every column, so rows stay in the order the query returned.
            Griglia.Columns(Colonnina).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        PosizionaCheckDiSelezione()

        Griglia.Visible = True
        ' Recounts ticks after the rebuild; since the rebuild cleared them the count is 0 here,
        ' which disables export and send until new rows are ticked.
        CompilaLabelDocumentiVisualizzati()
        Griglia.ClearSelection()
    End Sub

    Private Sub CodiceAnagrafica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Enter on the code field loads the customer by code only when no record index is loaded
        ' yet, then moves focus to the name field.
        If KeyAscii = 13 Then
            If Val(IndiceAnagrafica.Text) = 0 Then
                CaricaDatiAnagrafica("Codice")
            End If
            RagioneSociale.Focus()
        End If
        ' Marks Enter as handled so it is not passed on as a typed character.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub RagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            AggiornaGriglia()
        End If
    End Sub

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp
        ' The up and down arrows move through the list, so they must not reload it, which would
        ' clear the items being browsed.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
            CaricaComboRagioneSociale()
        End If
    End Sub

    ''' <summary>
    ''' IndiceAnagrafica holds the record indexes at the same positions as the names. With
    ''' SelectedIndex at -1 (text typed or cleared, not picked) nothing is loaded.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        ' The two combos are parallel lists filled together by CaricaComboRagioneSociale, so the
        ' same position gives the index of the chosen name.
        If RagioneSociale.SelectedIndex < 0 Then Exit Sub
        On Error Resume Next
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)
        CaricaDatiAnagrafica("Indice")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills the name combo and the hidden index combo in step, one pair per row, so the same
    ''' position in each refers to the same record.
    ''' </summary>
    Sub CaricaComboRagioneSociale()
        Dim Cmd As New OleDbCommand
        Dim RsCmb As OleDbDataReader

        Dim startsel As Long = 0
        Dim seltext As Long = 0

        ' Clearing the items can move the caret in the text being typed, so the selection is saved
        ' before and restored after.
        startsel = RagioneSociale.SelectionStart
        seltext = RagioneSociale.SelectionLength
        IndiceAnagrafica.Items.Clear()

        RagioneSociale.Items.Clear()
        RagioneSociale.SelectionStart = startsel
        RagioneSociale.SelectionLength = seltext

        ' Lists up to 99 names that sort at or after the typed text, alphabetically: typing "Ro"
        ' lists names from "Ro" onward, including names that follow it and do not begin with it.
        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche where RagioneSociale >=  '" & ConvertiInStringa(RagioneSociale.Text) & "' ORDER by RagioneSociale "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB

        RsCmb = Cmd.ExecuteReader
        If RsCmb.HasRows Then
            Do While RsCmb.Read
                RagioneSociale.Items.Add(RsCmb.Item("RagioneSociale"))
                'n.b. lista sotestante(invisibile nascosta) per recuperare l'indice di record
                'serve a recuperare l'indice anagafica quando ci cambio la combo
                IndiceAnagrafica.Items.Add(RsCmb.Item("Indice"))
            Loop
        End If
        RsCmb.Close()
    End Sub

    ''' <summary>
    ''' CaricaDa picks the lookup key: "Indice", "Codice", "PartitaIva" or "CodiceFiscale"; the
    ''' matching record fills all customer fields, then the grid is refreshed.
    ''' </summary>
    Sub CaricaDatiAnagrafica(CaricaDa As String)
        Dim Cmd As New OleDbCommand
        Dim RsCmb As OleDbDataReader

        If CaricaDa = "Indice" Then
            g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        End If
        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        End If
        If CaricaDa = "PartitaIva" Then
            ' The VAT lookup matches the number as typed or with "IT" in front, so "01234567890"
            ' also finds a record stored as "IT01234567890".
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = 'IT" & ConvertiInStringa(PartitaIva.Text) & "'"
        End If

        If CaricaDa = "CodiceFiscale" Then
            g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
        End If

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        RsCmb = Cmd.ExecuteReader

        Try
        ' Only the first matching record is read; with no match the fields stay as typed and the
        ' grid is still refreshed.
        If RsCmb.HasRows Then
            RsCmb.Read()
            'nn è un errore ripetuto sopra, lasciare
            If CaricaDa = "Codice" Then
                IndiceAnagrafica.Text = RsCmb("Indice")
            End If
            If CaricaDa = "PartitaIva" Then
                IndiceAnagrafica.Text = RsCmb("Indice")
            End If
            If CaricaDa = "CodiceFiscale" Then
                IndiceAnagrafica.Text = RsCmb("Indice")
            End If

            CodiceAnagrafica.Text = RsCmb("Codice") ' carico lo stesso il codice perchè, se viene attivato da RagioneSociale allore il codice è vuoto.
            RagioneSociale.Text = RsCmb("RagioneSociale")
            ' ToString turns a database null into an empty string for these two fields.
            PartitaIva.Text = RsCmb("PartitaIva").ToString()
            CodiceFiscale.Text = RsCmb("CodiceFiscale").ToString()
        End If
        ' Runs for every lookup, matched or not, before the reader is closed in Finally.
        AggiornaGriglia()
        Finally
            RsCmb.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the customer and the date filters together, so the refreshed grid applies the fixed
    ''' lower date bound from the query.
    ''' </summary>
    Private Sub ResetRagioneSociale_Click(sender As System.Object, e As System.EventArgs) Handles ResetRagioneSociale.Click
        PulisciCampiRagioneSociale()
        PulisciCampiDate()
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' The lookup runs on every key release. It loads data only when the text exactly matches a
    ''' stored PartitaIva, with or without the "IT" prefix, as CaricaDatiAnagrafica accepts.
    ''' </summary>
    Private Sub PartitaIva_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartitaIva.KeyUp
        ' An empty field skips the lookup, so deleting the VAT number does not clear the loaded
        ' customer.
        If PartitaIva.Text <> "" Then
            If CercaAnagraficaDa("PartitaIva") = True Then
                CaricaDatiAnagrafica("PartitaIva")
            End If
        End If
    End Sub

    Private Sub CodiceFiscale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscale.KeyUp
        If CodiceFiscale.Text <> "" Then
            If CercaAnagraficaDa("CodiceFiscale") = True Then
                CaricaDatiAnagrafica("CodiceFiscale")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one record matches the VAT number or tax code in its field; the
    ''' key-up handlers call it first so CaricaDatiAnagrafica runs only on a match.
    ''' </summary>
    Function CercaAnagraficaDa(CercaDa As String) As Boolean
        Dim Cmd As New OleDbCommand
        Dim RsCmb As OleDbDataReader

        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            ' The IT-prefixed value goes in through the positional ? parameter, which OleDb fills
            ' from the parameter list in order.
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = ? "
            Cmd.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If

        If CercaDa = "CodiceFiscale" Then
            g_Comando = " select Indice from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
        End If

        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB

        RsCmb = Cmd.ExecuteReader
        If RsCmb.HasRows Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If
        RsCmb.Close()
    End Function

    Private Sub ResetDate_Click(sender As System.Object, e As System.EventArgs) Handles ResetDate.Click
        PulisciCampiDate()
        AggiornaGriglia()
    End Sub

    Private Sub Dal_DoubleClick(sender As Object, e As System.EventArgs) Handles Dal.DoubleClick
        On Error Resume Next
        ' g_DataSelezionata carries the date both ways: it preloads the calendar with the current
        ' text, and an empty value after the dialog leaves the field unchanged.
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        On Error GoTo 0
    End Sub

    Private Sub Dal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dal.KeyUp
        ' Refreshes on each key release once the text is a valid date or empty, so a partly typed
        ' date does not reload the grid.
        If IsDateCris(Dal.Text) = True Or Dal.Text = "" Then
            AggiornaGriglia()
        End If
    End Sub

    Private Sub Al_DoubleClick(sender As Object, e As System.EventArgs) Handles Al.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        On Error GoTo 0
    End Sub
    Private Sub Al_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Al.KeyUp
        If IsDateCris(Al.Text) = True Or Al.Text = "" Then
            AggiornaGriglia()
        End If
    End Sub

    Private Sub Griglia_Click(sender As Object, e As System.EventArgs) Handles Griglia.Click
        'modifica della spunta   
        If Griglia.CurrentCellAddress.X = 11 Then
            ' Any value other than 1, including a cell never clicked, becomes 1; a 1 becomes 0.
            If Griglia.Rows(Griglia.CurrentRow.Index).Cells(11).Value = 1 Then
                Griglia.Rows(Griglia.CurrentRow.Index).Cells(11).Value = 0
            Else
                Griglia.Rows(Griglia.CurrentRow.Index).Cells(11).Value = 1
            End If
            CompilaLabelDocumentiVisualizzati()
        End If
        ' Clearing the selection keeps rows from being highlighted, so only the tick shows which
        ' rows are chosen.
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Griglia_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        ' The hand cursor marks the tick column as the clickable one.
        If e.ColumnIndex = 11 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub SelezionaTutti_Click(sender As System.Object, e As System.EventArgs) Handles SelezionaTutti.Click
        Dim item As Integer
        ' Ticks every row the grid shows, which is only what the current filters let through.
        For item = 0 To Griglia.RowCount - 1
            Griglia.Rows(item).Cells(11).Value = 1
        Next
        CompilaLabelDocumentiVisualizzati()
    End Sub

    Private Sub DeselezionaTutti_Click(sender As System.Object, e As System.EventArgs) Handles DeselezionaTutti.Click
        Dim item As Integer
        For item = 0 To Griglia.RowCount - 1
            Griglia.Rows(item).Cells(11).Value = 0
        Next
        CompilaLabelDocumentiVisualizzati()
    End Sub

    Private Sub Griglia_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseUp
        ' Clearing on both mouse down and mouse up means that neither click nor drag leaves a row
        ' highlighted.
        Griglia.ClearSelection()
    End Sub

    Private Sub Griglia_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown
        Griglia.ClearSelection()
    End Sub

    Function NumeroDocumentiSelezionati() As Integer
        Dim item As Integer
        Dim SommaSelezione As Integer = 0
        For item = 0 To Griglia.RowCount - 1
            ' Only cells holding 1 count, the value the click handler and the select-all handler
            ' write.
            If Griglia.Rows(item).Cells(11).Value = 1 Then
                SommaSelezione += 1
            End If
        Next
        Return SommaSelezione
    End Function

    Private Sub LabelCodice_Click(sender As System.Object, e As System.EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    ''' <summary>
    ''' Each field has a hint label over it, hidden on focus or while there is text and shown again
    ''' when the field is empty and not focused; the same pattern repeats for the name, VAT, tax
    ''' code and both date fields.
    ''' </summary>
    Private Sub CodiceAnagrafica_GotFocus(sender As System.Object, e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then
            CodiceAnagrafica.SelectAll()
        End If
    End Sub

    Private Sub CodiceAnagrafica_LostFocus(sender As System.Object, e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(sender As System.Object, e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        ' The Focused check keeps the hint hidden while the user is clearing the field.
        If CodiceAnagrafica.Text = "" And CodiceAnagrafica.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub LabelRagioneSociale_Click(sender As System.Object, e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(sender As System.Object, e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then
            RagioneSociale.SelectAll()
        End If
    End Sub

    Private Sub RagioneSociale_LostFocus(sender As System.Object, e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub
    Private Sub RagioneSociale_TextChanged(sender As System.Object, e As System.EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    Private Sub LabelPartitaIva_Click(sender As System.Object, e As System.EventArgs) Handles LabelPartitaIva.Click
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    Private Sub PartitaIva_GotFocus(sender As System.Object, e As System.EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then
            PartitaIva.SelectAll()
        End If
    End Sub
    Private Sub PartitaIva_LostFocus(sender As System.Object, e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    Private Sub PartitaIva_TextChanged(sender As System.Object, e As System.EventArgs) Handles PartitaIva.TextChanged
        If PartitaIva.Text = "" And PartitaIva.Focused = False Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    Private Sub LabelCodiceFiscale_Click(sender As System.Object, e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub

    Private Sub CodiceFiscale_GotFocus(sender As System.Object, e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then
            CodiceFiscale.SelectAll()
        End If
    End Sub

    Private Sub CodiceFiscale_LostFocus(sender As System.Object, e As System.EventArgs) Handles CodiceFiscale.LostFocus
        If CodiceFiscale.Text = "" Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub
    Private Sub CodiceFiscale_TextChanged(sender As System.Object, e As System.EventArgs) Handles CodiceFiscale.TextChanged
        If CodiceFiscale.Text = "" And CodiceFiscale.Focused = False Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    Private Sub LabelDalDocumento_Click(sender As System.Object, e As System.EventArgs) Handles LabelDalDocumento.Click
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Dal_GotFocus(sender As System.Object, e As System.EventArgs) Handles Dal.GotFocus
        LabelDalDocumento.Visible = False
        If Dal.Text <> "" Then
            Dal.SelectAll()
        End If
    End Sub

    Private Sub Dal_LostFocus(sender As System.Object, e As System.EventArgs) Handles Dal.LostFocus
        If Dal.Text = "" Then
            LabelDalDocumento.Visible = True
        Else
            LabelDalDocumento.Visible = False
        End If

        'correggo datae per inserimento in user interface
        Dal.Text = ConvertiInData(Dal.Text)
        ' After normalising with ConvertiInData, text that is still not a valid date is cleared,
        ' so the query never receives an invalid date.
        If IsDateCris(Dal.Text) = False Then
            Dal.Text = ""
        End If
    End Sub
    Private Sub Dal_TextChanged(sender As System.Object, e As System.EventArgs) Handles Dal.TextChanged
        If Dal.Text = "" And Dal.Focused = False Then
            LabelDalDocumento.Visible = True
        Else
            LabelDalDocumento.Visible = False
        End If
    End Sub

    Private Sub LabelAlDocumento_Click(sender As System.Object, e As System.EventArgs) Handles LabelAlDocumento.Click
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If
        AggiornaGriglia()
        Al.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Al_GotFocus(sender As System.Object, e As System.EventArgs) Handles Al.GotFocus
        LabelAlDocumento.Visible = False
        If Al.Text <> "" Then
            Al.SelectAll()
        End If
    End Sub

    Private Sub Al_LostFocus(sender As System.Object, e As System.EventArgs) Handles Al.LostFocus
        If Al.Text = "" Then
            LabelAlDocumento.Visible = True
        Else
            LabelAlDocumento.Visible = False
        End If

        'correggo datae per inserimento in user interface
        Al.Text = ConvertiInData(Al.Text)
        If IsDateCris(Al.Text) = False Then
            Al.Text = ""
        End If
    End Sub
    Private Sub Al_TextChanged(sender As System.Object, e As System.EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Al.Focused = False Then
            LabelAlDocumento.Visible = True
        Else
            LabelAlDocumento.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only mouse-up refreshes the list; changing these options from the keyboard raises no refresh
    ''' here.
    ''' </summary>
    Private Sub Tutti_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Tutti.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub SoloDaInviare_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SoloDaInviare.MouseUp
        AggiornaGriglia()
    End Sub

    Private Sub Esporta_Click(sender As System.Object, e As System.EventArgs) Handles Esporta.Click
        Dim NumeroDocumentiSelezionati As Integer = 0
        Dim Indice As Integer

        ' Without activation only the licence form opens and nothing is exported.
        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        'Verifico numero selezioni effettuate in griglia
        For Indice = 0 To Griglia.RowCount - 1
            ' Counts the ticked rows here rather than using the stored field, so the count matches
            ' the grid at the moment of the click.
            If Griglia.Rows(Indice).Cells(11).Value = 1 Then
                NumeroDocumentiSelezionati += 1
            End If
        Next

        'Se gli "NumeroDocumentiSelezionati" sono diversi da 0 allora ci sono delle selezioni
        If NumeroDocumentiSelezionati = 0 Then
            MsgBox("Nessun documento selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        'cerco il percorso di esportazione
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The folder picker starts on the desktop, and cancelling or an empty path ends the export
        ' before anything is written.
        FolderBrowserDialog1.SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        If FolderBrowserDialog1.SelectedPath = "" Then
            MsgBox("Percorso non valido!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        g_PercorsoDiEsportazioneFattura = FolderBrowserDialog1.SelectedPath
        FolderBrowserDialog1.Dispose()

        'verificare se la cartella selezionata è vuota altrimenti chiede se procedere alla cancellazione dei file xml ivi presenti 
        If Directory.GetFiles(g_PercorsoDiEsportazioneFattura).Length > 0 Then
            ' The default button is No, so pressing Enter keeps the files already in the folder;
            ' only Yes deletes them.
            If MsgBox("Attenzione, la cartella selezionata contiene dei file, cancellarli?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = vbYes Then
                CancellaContenutoCartella(g_PercorsoDiEsportazioneFattura)
            End If
        End If
 
        ' One progress step for each ticked row.
        ProgressBarMenu.Maximum = NumeroDocumentiSelezionati
        ProgressBarMenu.Value = 0

        ' Disabling the form blocks clicks and key presses while DoEvents keeps the message loop
        ' running in the loop below.
        Me.Enabled = False
        ' Reset before each run, so the per-run counter starts again at zero.
        PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture = 0
        'cancello il file errori Fe.txt se esiste 
        If File.Exists(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt") = True Then
            ' Deleting the old error file first means that if the file exists after the loop, only
            ' this run's documents wrote to it.
            File.Delete(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt")
        End If
        For Indice = 0 To Griglia.RowCount - 1
            ' Rows with an index of zero or none are skipped even when ticked.
            If Griglia.Rows(Indice).Cells(11).Value = 1 And Val(Griglia.Rows(Indice).Cells(0).FormattedValue) > 0 Then
                ' These globals are set before each Show, and the value "Esporta" selects the
                ' export mode for that row.
                g_InviaEsportaFattura = "Esporta"
                g_IndiceFatturaDaEsportareInviare = Val(Griglia.Rows(Indice).Cells(0).FormattedValue)
                ' Builds the label from type, number, series and date, with number and series
                ' joined without a space: number 12 with series B reads "n° 12B".
                g_DescrizionwFatturaDaEsportareInviare = Griglia.Rows(Indice).Cells(2).FormattedValue & " n° " & Griglia.Rows(Indice).Cells(3).FormattedValue & Griglia.Rows(Indice).Cells(4).FormattedValue & " del " & Griglia.Rows(Indice).Cells(5).FormattedValue
                F_EsportazioneInvioXML.WindowState = FormWindowState.Minimized
                ' The form does its work in Load and closes itself there; Mono then reports the
                ' closed form as disposed when Show goes on to create its window.
                Try
                    F_EsportazioneInvioXML.Show()
                Catch ex As ObjectDisposedException
                End Try

                ' DoEvents before and after the step lets the progress bar repaint while the form
                ' stays disabled.
                Application.DoEvents()
                ProgressBarMenu.Value += 1
                Application.DoEvents()
            End If
        Next

        Me.Enabled = True
        'salvataggio nome azienda e computer
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione multipla fatture XML (Fatture Esportate: " & NumeroDocumentiSelezionatiTMP & ")", False)

        ' The timer resets the bar to zero on its first tick, so the full bar stays visible
        ' briefly after the run ends.
        TimerProgressBarEsportazione.Start()
        ' The refresh also clears all ticks, and with "only to send" set, rows sent in this run
        ' leave the list.
        AggiornaGriglia()

        ' The error file is the only signal of failure: it is present after the run only if a row
        ' wrote to it.
        If File.Exists(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt") = True Then
            MsgBox("Esportazione conclusa con errori!", MsgBoxStyle.Exclamation)
            If MsgBox("Aprire il log degli errori?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbYes Then
                Process.Start(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt")
            End If
        Else
            MsgBox("Esportazione conclusa!", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Runs once per start: it empties the bar, then stops itself.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(sender As System.Object, e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    ''' <summary>
    ''' Sends each ticked invoice to the SdI through the hub, as Esporta_Click exports them: every
    ''' row goes through F_EsportazioneInvioXML in its "Invia" mode, which writes the file to the
    ''' temporary send folder and uploads it; failures are collected in the error log.
    ''' </summary>
    Private Sub Invia_Click(sender As System.Object, e As System.EventArgs)
        Dim NumeroDocumentiSelezionati As Integer = 0
        Dim Indice As Integer

        If g_Attivato = False Then
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        ' A web-service maintenance flag, then a per-customer block, stop the send before any row
        ' is counted.
        If g_WebServiceInManutenzione = True Then
            MsgBox(g_DicituraManutenzioneWebService, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If UtenteXPlainDaBloccare(g_CodiceCliente2CSolution) = True Then
            MsgBox("Utente non abilitato al servizio di invio delle fatture elettroniche!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' This count includes every ticked row, including rows whose index is zero and which the
        ' send loop then skips.
        For Indice = 0 To Griglia.RowCount - 1
            If Griglia.Rows(Indice).Cells(11).Value = 1 Then NumeroDocumentiSelezionati += 1
        Next
        If NumeroDocumentiSelezionati = 0 Then
            MsgBox("Nessun documento selezionato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The default button is No, so the irreversible sign, send and archive step needs an
        ' explicit Yes.
        If MsgBox("Documenti selezionati: " & NumeroDocumentiSelezionati & vbCrLf & vbCrLf & "Attenzione, operazione irreversibile!" & vbCrLf & vbCrLf & "Eseguire le seguenti operazioni?" & vbCrLf & "- Firma digitale" & vbCrLf & "- Invio allo Sdi" & vbCrLf & "- Conservazione", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        InviaFattureSelezionate(NumeroDocumentiSelezionati)
    End Sub

    ''' <summary>
    ''' The send itself, once Invia_Click's checks and confirmation have passed: every ticked row
    ''' goes through F_EsportazioneInvioXML in its "Invia" mode, then the outcome is reported.
    ''' </summary>
    Public Sub InviaFattureSelezionate(ByVal NumeroDocumentiSelezionati As Integer)
        Dim Indice As Integer
        ' The count passed in sets the progress maximum, one step per row sent.
        ProgressBarMenu.Maximum = NumeroDocumentiSelezionati
        ProgressBarMenu.Value = 0
        ' The form stays disabled while rows are sent; DoEvents below keeps the bar repainting.
        Me.Enabled = False
        PrimoSecondoPerProgressivoInvioEsportazioneMultiplaFatture = 0
        ' As in the export, the old error file is removed so that its presence afterwards reflects
        ' only this run.
        If File.Exists(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt") = True Then
            File.Delete(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt")
        End If
        For Indice = 0 To Griglia.RowCount - 1
            ' Each row gets the "Invia" mode and its own index and label in the shared globals
            ' before its Show.
            If Griglia.Rows(Indice).Cells(11).Value = 1 And Val(Griglia.Rows(Indice).Cells(0).FormattedValue) > 0 Then
                g_InviaEsportaFattura = "Invia"
                g_IndiceFatturaDaEsportareInviare = Val(Griglia.Rows(Indice).Cells(0).FormattedValue)
                g_DescrizionwFatturaDaEsportareInviare = Griglia.Rows(Indice).Cells(2).FormattedValue & " n° " & Griglia.Rows(Indice).Cells(3).FormattedValue & Griglia.Rows(Indice).Cells(4).FormattedValue & " del " & Griglia.Rows(Indice).Cells(5).FormattedValue
                F_EsportazioneInvioXML.WindowState = FormWindowState.Minimized
                ' The form does its work in Load and closes itself there; Mono then reports the
                ' closed form as disposed when Show goes on to create its window.
                Try
                    F_EsportazioneInvioXML.Show()
                Catch ex As ObjectDisposedException
                End Try

                Application.DoEvents()
                ProgressBarMenu.Value += 1
                Application.DoEvents()
            End If
        Next

        Me.Enabled = True
        ' Unlike the export log entry, this one records the count passed in by the caller.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Invio multiplo fatture XML allo Sdi (Fatture selezionate: " & NumeroDocumentiSelezionati & ")", False)

        TimerProgressBarEsportazione.Start()
        AggiornaGriglia()

        ' Reports failure only through the error file, then offers to open it.
        If File.Exists(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt") = True Then
            MsgBox("Invio concluso con errori!", MsgBoxStyle.Exclamation)
            If MsgBox("Aprire il log degli errori?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbYes Then
                Process.Start(g_CartellaCondivisaFileTemporanei & "\Errori FE.txt")
            End If
        Else
            MsgBox("Invio concluso!", MsgBoxStyle.Information)
        End If
    End Sub
End Class
