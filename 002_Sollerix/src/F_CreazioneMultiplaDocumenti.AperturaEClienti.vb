' Builds a form for creating several documents in one pass. On load it styles the grids, loads
' warehouses, the stored price list, payment terms, document types and the customer list, then
' proposes the next document number. Choosing a document type cascades through the type, series
' and numbering lookups, while customers picked by name or code are appended one per row to
' GrigliaClienti after a duplicate check. Every lookup shares ConnessioneDB and the shared
' g_Comando string, and reads through an OleDbDataReader that is closed before returning.
' IndiceAnagrafica/RagioneSociale and CodicePagamento/Pagamento are parallel combos whose item
' positions must stay aligned.
Imports System.Data.OleDb
Imports Sollerix.DatiTabellaDocumenti
Imports Sollerix.DatiTabellaListini
Imports Sollerix.SharedProceduresCreazioneMultiplaDocumenti
Imports Sollerix.SharedProceduresCreazioneDocumenti


Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hands the current width, height and window state, keyed by the form's Name, to
    ''' SalvaDimensioniDelForm when the form closes.
    ''' </summary>
    Private Sub F_CreazioneMultiplaDocumenti_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

    End Sub

    Private Sub F_CreazioneMultiplaDocumenti_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        'Impostazioni dimensione e posizione form
        If IO.File.Exists(g_CartellaCondivisa & "\" & "ResizeForm.ini") Then
            ' The "Full" key picks the layout: "No" restores the stored size and centres the form
            ' in the screen working area, "Si" maximizes it, and any other value, or a missing
            ' ResizeForm.ini, keeps the designer size.
            If LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                ' The text read from the ini file is converted implicitly to an integer, so the
                ' Width and Height keys are expected to hold numbers.
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centring uses integer division; with a working area 1080 high and a form 600
                ' high, Top = 540 - 300 = 240.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            ElseIf LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized
            End If
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    End Sub
    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Me.Close()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    End Sub
    ''' <summary>
    ''' Order matters here: DataPrimoDocumento must hold a date before ProponiPrimoDocumento runs,
    ''' because that method applies DateValue to it. CaricaDocumenti then sets the predefined
    ''' document code, and this can raise CodicePrimoDocumento_SelectedIndexChanged and propose the
    ''' number again.
    ''' </summary>
    Private Sub F_CreazioneMultiplaDocumenti_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If
        Me.Text = "Sollerix    -    Creazione Multipla Documenti"
        ' The title gets the company name: the database file name without its extension in the
        ' first case, the local SQL Server database name in the second, and nothing for any other
        ' value.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
        End Select
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '''''''''''''''''''''''''''DIMENSIONE FONT GRIGLIE'''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        RigheCreazioneMultiplaDocumenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        RigheCreazioneMultiplaDocumenti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        RigheCreazioneMultiplaDocumenti.DefaultCellStyle.ForeColor = Color.Black

        GrigliaArticoli.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaArticoli.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaArticoli.DefaultCellStyle.ForeColor = Color.Black

        GrigliaClienti.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaClienti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaClienti.DefaultCellStyle.ForeColor = Color.Black

        ' TimerGrigliaArticoli ticks every 200 ms with a cloud archive and every 50 ms otherwise.
        If g_ArchivioinCloud = True Then
            TimerGrigliaArticoli.Interval = 200
        Else
            TimerGrigliaArticoli.Interval = 50
        End If


        ''''''''''''''''''''''''''''''''''''
        'Caricamento dei magazzini'
        ''''''''''''''''''''''''''''''''''''

        CaricaMagazzini()
        ' Checked after CaricaMagazzini; the warehouse combo is editable, with a coloured label,
        ' only when g_EsistenzaPiuMagazzini is True.
        If g_EsistenzaPiuMagazzini = True Then
            Me.Magazzino.Enabled = True
            LabelMagazzino.BackColor = Color.FromArgb(162, 162, 128)
        Else
            Me.Magazzino.Enabled = False
            LabelMagazzino.BackColor = Color.Silver
        End If

        ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        NonFareSelectIndexChangedComboPrezziIvaInclusa = True
            ' NonFareSelectIndexChangedComboPrezziIvaInclusa is True only while this default is
            ' assigned, so code that checks the flag can tell this preset from a user change.
            ComboPrezziIvaInclusa.Text = "Imponibile €"
        NonFareSelectIndexChangedComboPrezziIvaInclusa = False

        ' On first use the stored price list is set to "Vendita 1", so Listino never receives an
        ' empty stored value.
        If LeggiVarString("F_CreazioneMultiplaDocumenti_ListinoInUso") = "" Then
            ScriviVarString("F_CreazioneMultiplaDocumenti_ListinoInUso", "Vendita 1")
        End If
        Listino.Text = LeggiVarString("F_CreazioneMultiplaDocumenti_ListinoInUso")

        PulisciGrigliaRighe()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        RigheCreazioneMultiplaDocumenti.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DimensionaGrigliaRighe()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DimensionaGrigliaClienti()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        CaricaComboRagioneSociale()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        DataPrimoDocumento.Text = Now.Date
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ProponiPrimoDocumento()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        CaricaDocumenti()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        CaricaPagamenti()
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        CliccatoF4 = False
        ' With KeyPreview off, keystrokes go straight to the focused control and the form's key
        ' handlers do not see them first.
        Me.KeyPreview = False
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Modificato = False

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    End Sub

    ''' <summary>
    ''' Fills two parallel combos, each starting with a blank entry, so index i in Pagamento is the
    ''' description for code i in CodicePagamento. Only active terms are loaded, sorted by
    ''' description.
    ''' </summary>
    Public Sub CaricaPagamenti()

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        CodicePagamento.Text = ""
        CodicePagamento.Items.Clear()
        Pagamento.Text = ""
        Pagamento.Items.Clear()
        CodicePagamento.Items.Add("")
        Pagamento.Items.Add("")

        g_Comando = " select Codice, Descrizione from TabellaPagamenti Where Attivo = 1 ORDER by Descrizione "
        ' For a cloud archive the query text is translated by TraduciQueryPerSQL before it runs.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then

            Do While DBTMP.Read()
                ' A row with a null or empty code is skipped in both combos at once, which keeps
                ' their positions aligned.
                If IsDBNull(DBTMP("Codice")) = False Then
                    If DBTMP("Codice") <> "" Then
                        Pagamento.Items.Add(DBTMP("Descrizione"))
                        CodicePagamento.Items.Add(DBTMP("Codice"))
                    End If
                End If
            Loop

        End If
        DBTMP.Close()

    End Sub

    Public Sub CaricaDocumenti()

        ' With On Error Resume Next, any failing statement up to On Error GoTo 0 is skipped and
        ' the loop carries on.
        On Error Resume Next
        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        Dim CodiceTemp, DocumentoTemp As String
        ' The typed text is saved and put back around Items.Clear, so reloading the list keeps
        ' what the user had entered.
        CodiceTemp = CodicePrimoDocumento.Text
        CodicePrimoDocumento.Text = ""
        CodicePrimoDocumento.Items.Clear()
        CodicePrimoDocumento.Text = CodiceTemp

        DocumentoTemp = Documento.Text
        Documento.Text = ""
        Documento.Items.Clear()
        Documento.Text = DocumentoTemp
        g_Comando = "Select * FROM TabellaTipiDiDocumenti WHERE attivo = " & True & " order by Ordinamento "
        ' Joins each type with its parameters and lists the user's own documents (DocumentoDaTerzi
        ' = 0) by Ordinamento, followed by third-party documents by OrdinamentoIngresso. This text
        ' is not passed through TraduciQueryPerSQL.
        g_Comando = "Select * FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice where Attivo = 1 ORDER BY DocumentoDaTerzi, IIF(DocumentoDaTerzi = 0, Ordinamento, OrdinamentoIngresso) "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP Is Nothing Then Exit Sub
        If DBTMP.HasRows Then
            Do While DBTMP.Read()
                ' Both combos receive an item at the same position, which is what lets their
                ' SelectedIndex be copied from one to the other.
                If DBTMP("Tipologia") <> "Fattura Conto Terzi" Then
                    CodicePrimoDocumento.Items.Add(DBTMP("Codice"))
                    Documento.Items.Add(DBTMP("Documento") & "  (" & DBTMP("Codice") & ")")
                End If
                ' The first active predefined type fills the code only when the combo is still
                ' empty, so a code the user already chose is kept.
                If DBTMP("Predefinito") = True And DBTMP("Attivo") = True Then
                    If CodicePrimoDocumento.Text = "" Then
                        CodicePrimoDocumento.Text = DBTMP("Codice")
                        Documento.SelectedIndex = CodicePrimoDocumento.SelectedIndex
                    End If
                End If

            Loop
        End If
        DBTMP.Close()
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The series is cleared first, so a code that matches no row leaves SeriePrimoDocumento blank.
    ''' </summary>
    Public Sub CaricaSerieTrasforma()

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        SeriePrimoDocumento.Text = ""
        g_Comando = "Select Serie FROM TabellaTipiDiDocumenti WHERE codice = '" & ConvertiInStringa(CodicePrimoDocumento.Text) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then
            DBTMP.Read()
            SeriePrimoDocumento.Text = DBTMP("Serie")
        End If
        DBTMP.Close()

    End Sub

    ''' <summary>
    ''' Loads the type description and its numbering group; if the code matches no row, both fields
    ''' keep their previous values.
    ''' </summary>
    Public Sub CaricaTipoDocumentoTrasforma()

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        g_Comando = "Select Documento, Gruppo FROM TabellaTipiDiDocumenti where Codice = '" & ConvertiInStringa(CodicePrimoDocumento.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then
            DBTMP.Read()
            TipoPrimoDocumento.Text = DBTMP("Documento")
            GruppoNumerazionePrimoDocumento.Text = DBTMP("Gruppo")
        End If
        DBTMP.Close()

    End Sub

    Private Sub SeriePrimoDocumento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SeriePrimoDocumento.KeyDown

        ' Together with the KeyPress handler below, this swallows every key, so the series can be
        ' changed only by CaricaSerieTrasforma.
        e.Handled = True

    End Sub

    Private Sub SeriePrimoDocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SeriePrimoDocumento.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' The type and group are loaded before ProponiPrimoDocumento because its numbering query
    ''' depends on GruppoNumerazionePrimoDocumento.
    ''' </summary>
    Private Sub CodicePrimoDocumento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodicePrimoDocumento.SelectedIndexChanged

        Documento.SelectedIndex = CodicePrimoDocumento.SelectedIndex
        CaricaTipoDocumentoTrasforma()
        CaricaSerieTrasforma()
        ProponiPrimoDocumento()

    End Sub

    ''' <summary>
    ''' Proposes the next number as the highest NumeroDocumento in the year of DataPrimoDocumento
    ''' plus one. Without a group it counts this document code only; with a group it counts every
    ''' type sharing that group. For example, a highest existing number of 12 gives 13, and no rows
    ''' gives 1.
    ''' </summary>
    Public Sub ProponiPrimoDocumento()

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader


        If GruppoNumerazionePrimoDocumento.Text = "" Then
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti WHERE year(datevalue(DataDocumento)) = " & Year(DateValue(DataPrimoDocumento.Text)) & " " & " and CodiceDocumento = '" & ConvertiInStringa(CodicePrimoDocumento.Text) & "' order by NumeroDocumento desc"
        Else
            g_Comando = " Select NumeroDocumento FROM TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " & " WHERE TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazionePrimoDocumento.Text) & "' and year(datevalue(TabellaDocumenti.DataDocumento)) = " & Year(DateValue(DataPrimoDocumento.Text)) & " " & " order by TabellaDocumenti.NumeroDocumento desc"
        End If
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then
            DBTMP.Read()
            ' The descending order puts the highest number on the first row, which is the only row
            ' read.
            NumeroPrimoDocumento.Text = DBTMP("NumeroDocumento") + 1
        Else
            NumeroPrimoDocumento.Text = "1"
        End If
        DBTMP.Close()

    End Sub

    Private Sub CodiceAnagrafica_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress

        ' Enter (code 13) looks the customer up by code only when no index is loaded yet (Val
        ' gives 0), then moves focus to the name.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If Val(IndiceAnagrafica.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            RagioneSociale.Focus()
        End If
        ' This sets Handled again, True only for Enter, so the key does not reach the text box.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub RagioneSociale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress

        ' Backspace (code 8) clears index, code and name together, so a half-edited name never
        ' stays paired with another customer's index.
        If Asc(e.KeyChar) = 8 Then
            PulisciCampiAnagrafica()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged

        If RagioneSociale.SelectedIndex < 0 Then Exit Sub
        On Error Resume Next
        ' The index is taken from the same position in the parallel IndiceAnagrafica combo, which
        ' CaricaComboRagioneSociale fills in step with this one.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)
        Me.Cursor = Cursors.WaitCursor
        CaricaDatiAnagrafica("Indice")
        Me.Cursor = Cursors.Default


        ' Only for a cloud archive that is not local SQL does the combo switch to Simple and back
        ' to DropDown, with pending messages processed in between.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            RagioneSociale.DropDownStyle = ComboBoxStyle.Simple
            Application.DoEvents()
            RagioneSociale.DropDownStyle = ComboBoxStyle.DropDown
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Fills the index and name combos from the same rows in the same order, keeping typed text
    ''' across Items.Clear. Only active customers are loaded, sorted by name.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        Me.Cursor = Cursors.WaitCursor
        Dim RagioneSocialeTemp, IndiceTemp As String
        RagioneSocialeTemp = RagioneSociale.Text
        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()
        RagioneSociale.Text = RagioneSocialeTemp

        IndiceTemp = IndiceAnagrafica.Text
        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()
        IndiceAnagrafica.Text = IndiceTemp
        g_Comando = " select Indice, Codice, RagioneSociale from TabellaAnagrafiche where Attiva = 1 ORDER by RagioneSociale "

        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then

            Do While DBTMP.Read()
                IndiceAnagrafica.Items.Add(DBTMP("Indice"))
                RagioneSociale.Items.Add(DBTMP("RagioneSociale"))
            Loop

        End If
        DBTMP.Close()
        Me.Cursor = Cursors.Default

    End Sub

    Public Sub PulisciCampiAnagrafica()


        ' Emptying the index raises IndiceAnagrafica_TextChanged, which enables the code box
        ' again.
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""

    End Sub

    ''' <summary>
    ''' CaricaDa chooses the key: "Indice" filters by the numeric value of IndiceAnagrafica, where
    ''' non-numeric text gives 0, and "Codice" filters by code. Only the first matching row is read.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        g_Comando = " select Indice, Codice, RagioneSociale, PredefinitoEmail1, Email1, PredefinitoEmail2, Email2 from TabellaAnagrafiche where "
        If CaricaDa = "Indice" Then g_Comando = g_Comando & " indice = " & Val(IndiceAnagrafica.Text) & " "
        If CaricaDa = "Codice" Then g_Comando = g_Comando & " codice = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then

            DBTMP.Read()
            ' The index is written back only for a lookup by code, since a lookup by index already
            ' has it.
            If CaricaDa = "Codice" Then IndiceAnagrafica.Text = DBTMP("Indice")
            CodiceAnagrafica.Text = DBTMP("Codice")
            RagioneSociale.Text = DBTMP("RagioneSociale")

        End If
        DBTMP.Close()

    End Sub

    ''' <summary>
    ''' Returns True only when the code belongs to a record other than IndiceTMP; no match, or a
    ''' match on the same record, gives False. Example: if code "C01" is on index 5, a call with 5
    ''' gives False and a call with 8 gives True.
    ''' </summary>
    Public Function EsistenzaCodiceAnagrafica(ByVal IndiceTMP As Long, ByVal CodiceTMP As String) As Boolean

        Dim Comando As New OleDbCommand, DBTMP As OleDbDataReader
        EsistenzaCodiceAnagrafica = False
        g_Comando = "Select Indice from TabellaAnagrafiche where codice = '" & ConvertiInStringa(CodiceTMP) & "' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        DBTMP = Comando.ExecuteReader
        If DBTMP.HasRows Then
            DBTMP.Read()
            If DBTMP("Indice") <> IndiceTMP Then
                EsistenzaCodiceAnagrafica = True
            End If
        End If
        DBTMP.Close()

    End Function

    Private Sub IndiceAnagrafica_TextChanged(sender As Object, e As System.EventArgs) Handles IndiceAnagrafica.TextChanged

        ' The code box is locked while a customer index is loaded, so code and index cannot drift
        ' apart; an empty index gives Val 0 and unlocks it.
        If Val(IndiceAnagrafica.Text) <> 0 Then
            CodiceAnagrafica.Enabled = False
        Else
            CodiceAnagrafica.Enabled = True
        End If

    End Sub

    Private Sub ResetCampiAnagrafica_Click(sender As Object, e As System.EventArgs) Handles ResetCampiAnagrafica.Click

        PulisciCampiAnagrafica()
        RagioneSociale.Focus()

    End Sub
    Private Sub GrigliaDocumentiDaRaggruppare_Click(sender As Object, e As System.EventArgs) Handles GrigliaClienti.Click
        ' Column 3 is the delete-image column built in DimensionaGrigliaClienti; a click there
        ' removes the current row after confirmation.
        If GrigliaClienti.CurrentCellAddress.X = 3 Then
            If MsgBox("Attenzione, rimuovere l'anagrafica selezionata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                GrigliaClienti.Rows.RemoveAt(GrigliaClienti.CurrentRow.Index)
            End If
        End If
        ' The selection is cleared after every click, so no row stays highlighted.
        GrigliaClienti.ClearSelection()
    End Sub

    Private Sub GrigliaClienti_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaClienti.CellMouseLeave

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub GrigliaClienti_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaClienti.CellMouseMove

        ' The hand cursor marks the delete column; CellMouseLeave puts the default cursor back.
        If e.ColumnIndex = 3 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the customer grid from scratch. The column positions are fixed and other handlers
    ''' rely on them: 0 is the hidden index, 1 the code, 2 the name, 3 the delete image. The grid is
    ''' hidden while the columns are rebuilt.
    ''' </summary>
    Public Sub DimensionaGrigliaClienti()

        GrigliaClienti.Visible = False
        GrigliaClienti.DataSource = Nothing
        GrigliaClienti.RowCount = 1
        GrigliaClienti.ColumnCount = 0
        GrigliaClienti.Refresh()
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim BTN_Indice As New DataGridViewTextBoxColumn()
        BTN_Indice.HeaderText = "Indice"
        BTN_Indice.DefaultCellStyle.ForeColor = Color.Gray
        BTN_Indice.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        BTN_Indice.Width = 100
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim BTN_Codice As New DataGridViewTextBoxColumn()
        BTN_Codice.HeaderText = "Codice"
        BTN_Codice.DefaultCellStyle.ForeColor = Color.Gray
        BTN_Codice.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' The code column takes the width of the CodiceAnagrafica box.
        BTN_Codice.Width = CodiceAnagrafica.Width
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim BTN_RagioneSociale As New DataGridViewTextBoxColumn()
        BTN_RagioneSociale.HeaderText = "Ragione Sociale"
        BTN_RagioneSociale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim BTN_EliminaRiga As New DataGridViewImageColumn()
        BTN_EliminaRiga.Image = PulsantePerImmagine.Image
        BTN_EliminaRiga.DataPropertyName = ""
        BTN_EliminaRiga.HeaderText = ""
        BTN_EliminaRiga.Name = ""
        BTN_EliminaRiga.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        BTN_EliminaRiga.Width = 25
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        GrigliaClienti.Columns.Insert(0, BTN_Indice)
        GrigliaClienti.Columns.Insert(1, BTN_Codice)
        GrigliaClienti.Columns.Insert(2, BTN_RagioneSociale)
        GrigliaClienti.Columns.Insert(3, BTN_EliminaRiga)
        GrigliaClienti.Columns(0).Visible = False
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        GrigliaClienti.Visible = True

    End Sub

    Private Sub AggiungiCliente_Click(sender As Object, e As System.EventArgs) Handles AggiungiCliente.Click

        ' A customer counts as selected only once IndiceAnagrafica holds a value.
        If IndiceAnagrafica.Text = "" Then
            MsgBox("Attenzione, selezionare il cliente!", MsgBoxStyle.Critical, )
            RagioneSociale.Focus()
            Exit Sub
        End If

        ' Duplicates are found by code, not by index.
        If ClienteEsistenteInGriglia(CodiceAnagrafica.Text) = True Then
            MsgBox("Attenzione, il cliente è già presente in elenco!", MsgBoxStyle.Critical, )
            RagioneSociale.Focus()
            Exit Sub
        End If

        GrigliaClienti.Rows.Add()

        ' Cells 0 to 2 follow the column layout set in DimensionaGrigliaClienti.
        GrigliaClienti.Rows(GrigliaClienti.RowCount - 1).Cells(0).Value = IndiceAnagrafica.Text
        GrigliaClienti.Rows(GrigliaClienti.RowCount - 1).Cells(1).Value = CodiceAnagrafica.Text
        GrigliaClienti.Rows(GrigliaClienti.RowCount - 1).Cells(2).Value = RagioneSociale.Text


        ' The input fields are cleared after each add, so the next customer starts from empty
        ' fields.
        PulisciCampiAnagrafica()
        GrigliaClienti.ClearSelection()
        RagioneSociale.Focus()

    End Sub

    ''' <summary>
    ''' Compares the displayed text of the code column row by row and returns True on the first
    ''' match. With no match, or an empty grid, the function falls through and returns the Boolean
    ''' default, False.
    ''' </summary>
    Public Function ClienteEsistenteInGriglia(ByVal CodiceCliente As String) As Boolean

        For Riga = 0 To GrigliaClienti.RowCount - 1
            If GrigliaClienti.Rows(Riga).Cells(1).FormattedValue = CodiceCliente Then
                Return True
            End If
        Next

    End Function

End Class
