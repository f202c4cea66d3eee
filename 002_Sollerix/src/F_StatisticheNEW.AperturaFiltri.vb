' Drives a statistics form's filter panel. Load restores the user's saved choices, fills the combo
' boxes from the database through the shared ConnessioneDB connection and the shared g_Comando
' text, and ends with one call to Aggiorna; after that, each filter handler changes or clears its
' fields and calls Aggiorna again. QueryGenerale turns the customer code and date boxes into extra
' SQL conditions. On closing, the same choices are written back so that the next Load can restore
' them. Guard flags such as NonEseguireAggiorna are raised around programmatic changes to a combo
' and lowered right after.
Imports System.Data.OleDb

Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form


#Region "Form"


    ''' <summary>
    ''' Restores the size from the shared ini file. "No" reads Width and Height and centres the form
    ''' with integer division: a 1920-wide working area and a 1000-wide form give Left = 960 - 500 =
    ''' 460. "Si" maximises it. A missing file or any other value keeps the designer size.
    ''' </summary>
    Private Sub F_StatisticheNEW_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        If IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then

            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then

                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2

            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then

                Me.WindowState = FormWindowState.Maximized

            End If

        End If

    End Sub

    ''' <summary>
    ''' Every condition starts with " and ", so callers must append the result after an existing
    ''' WHERE condition. With no customer code and no valid date, it returns an empty string. The
    ''' three date blocks below exclude each other: both dates valid gives two bounds, only Dal
    ''' gives a lower bound, and only Al gives an upper bound.
    ''' </summary>
    Public Function QueryGenerale() As String

        Dim Query As String = ""

        If CodiceAnagrafica.Text <> "" Then

            Query = Query & " and CodiceAnagrafica = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "

        End If

        If IsDate(Dal.Text) And IsDate(Al.Text) Then

            ' DateValue keeps only the date part, and both bounds use >= and <=, so the first and
            ' last day are both included.
            Query = Query & " and DataDocumento >= datevalue( '" & DateValue(Dal.Text) & "') " & _
                    " and DataDocumento <= datevalue( '" & DateValue(Al.Text) & "') "

        End If

        If IsDate(Dal.Text) And IsDate(Al.Text) = False Then

            Query = Query & " and DataDocumento >= datevalue( '" & DateValue(Dal.Text) & "') "

        End If

        If IsDate(Dal.Text) = False And IsDate(Al.Text) Then

            Query = Query & " and DataDocumento <= datevalue( '" & DateValue(Al.Text) & "') "

        End If

        Return Query

    End Function

    ''' <summary>
    ''' Close raises FormClosing, which saves the user's choices and disposes the form.
    ''' </summary>
    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click

        On Error Resume Next

        Me.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Errors from closing the print preview are ignored so that saving the choices below still
    ''' runs. Boolean.GetHashCode gives 1 for True and 0 for False; Load turns these integers back
    ''' into check states with Converti10.
    ''' </summary>
    Private Sub F_StatisticheNEW_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next

        F_AnteprimaDiStampa.Close()

        On Error GoTo 0

        ScriviVarString("F_StatisticheNEW_TipoVisualizzazione", TipoVisualizzazione.Text)
        ScriviVarInteger("F_StatisticheNEW_VistaTabellare", VistaTabellare.Checked.GetHashCode)
        ScriviVarInteger("F_StatisticheNEW_VistaGrafica", VistaGrafica.Checked.GetHashCode)

        ' Load compares this name only against TabPageInUscita and TabPageInIngresso.
        ScriviVarString("F_StatisticheNEW_TabPageSelezionata", TabControl1.SelectedTab.Name)

        ScriviVarInteger("F_StatisticheNEW_VisualizzaTotaleDocumento", VisualizzaTotaleDocumento.Checked.GetHashCode)
        ScriviVarInteger("F_StatisticheNEW_VisualizzaTotaleDovuto", VisualizzaTotaleDovuto.Checked.GetHashCode)

        ScriviVarString("F_StatisticheNEW_OrdinamentoArticoli", OrdinamentoArticoli.Text)

        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

        On Error Resume Next

        Me.Dispose()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Order matters: title, grid styles and labels come first, then the saved preferences, then
    ''' every combo box is filled, and Aggiorna runs once at the end so the first refresh sees all
    ''' restored filters.
    ''' </summary>
    Private Sub F_StatisticheNEW_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Statistiche"

        ' The company name is appended only for the two listed database types; an empty or
        ' unlisted type leaves the title unchanged.
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"

                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)

            Case "SQLServerLocale"

                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)

            Case ""

        End Select

        GrigliaUscita.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaUscita.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaUscita.DefaultCellStyle.ForeColor = Color.Black
        GrigliaUscita.RowTemplate.Height = 20

        GrigliaIngresso.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaIngresso.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaIngresso.DefaultCellStyle.ForeColor = Color.Black
        GrigliaIngresso.RowTemplate.Height = 20

        ' Mid with length Len - 1 drops the last character of each field name before adding "
        ' ...", so a name like "Zona:" becomes "Zona ...". Each name needs at least one character,
        ' because a length of -1 makes Mid raise an error.
        LabelCampo1Anagrafiche.Text = Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1) & " ..."
        LabelCampo2Anagrafiche.Text = Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1) & " ..."
        LabelCampo3Anagrafiche.Text = Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1) & " ..."
        LabelCampo4Anagrafiche.Text = Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1) & " ..."
        LabelCampo5Anagrafiche.Text = Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1) & " ..."
        LabelCampo6Anagrafiche.Text = Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1) & " ..."
        LabelCampo7Anagrafiche.Text = Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1) & " ..."
        LabelCampo8Anagrafiche.Text = Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1) & " ..."
        LabelCampo9Anagrafiche.Text = Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1) & " ..."

        ' Only the lower bound gets a default, the first of January of the current year; Al keeps
        ' its designer value, so QueryGenerale applies just the lower bound unless Al holds a
        ' date.
        Dal.Text = DateValue("01/01/" & Now.Year)

        Dim i As Integer

        ' A blank first entry allows no year; the loop from -1 to 10 then adds twelve years, from
        ' next year down to ten years ago.
        Anno.Items.Add("")

        For i = -1 To 10

            Anno.Items.Add(Year(Now) - i)

        Next i

        TipoVisualizzazione.Text = LeggiVarString("F_StatisticheNEW_TipoVisualizzazione")

        If TipoVisualizzazione.Text = "" Then TipoVisualizzazione.Text = "Documenti (tutti)"

        VistaTabellare.Checked = Converti10(LeggiVarInteger("F_StatisticheNEW_VistaTabellare"))

        VistaGrafica.Checked = Converti10(LeggiVarInteger("F_StatisticheNEW_VistaGrafica"))

        ' If both saved flags are 0, or were never stored, the tabular view is forced so that at
        ' least one view is active. The totals pair below follows the same rule.
        If VistaTabellare.Checked = False And VistaGrafica.Checked = False Then VistaTabellare.Checked = True

        VisualizzaTotaleDocumento.Checked = Converti10(LeggiVarInteger("F_StatisticheNEW_VisualizzaTotaleDocumento"))
        VisualizzaTotaleDovuto.Checked = Converti10(LeggiVarInteger("F_StatisticheNEW_VisualizzaTotaleDovuto"))

        If VisualizzaTotaleDocumento.Checked = False And VisualizzaTotaleDovuto.Checked = False Then VisualizzaTotaleDocumento.Checked = True

        ' Raised only while the sort choice is restored, so anything that checks
        ' NonEseguireAggiorna during that assignment sees True.
        NonEseguireAggiorna = True

        OrdinamentoArticoli.Text = LeggiVarString("F_StatisticheNEW_OrdinamentoArticoli")

        If OrdinamentoArticoli.Text = "" Then

            OrdinamentoArticoli.Text = "Ordina per codice"

        End If

        NonEseguireAggiorna = False

        EsistenzaDocumentiConRitenutaTMP = CreatiDocumentiConRitenuta()

        ' If the saved tab name matches neither page, the designer's selected tab stays.
        If LeggiVarString("F_StatisticheNEW_TabPageSelezionata") = "TabPageInUscita" Then

            TabControl1.SelectedTab = TabPageInUscita

        End If

        If LeggiVarString("F_StatisticheNEW_TabPageSelezionata") = "TabPageInIngresso" Then

            TabControl1.SelectedTab = TabPageInIngresso

        End If

        ' Agents are loaded only when g_EsistenzaAgenti is set; otherwise the agent group is
        ' disabled and its caption blanked.
        If g_EsistenzaAgenti = True Then

            CaricaAgenti()
            Label4.Text = "Agente"
            GroupBoxAgente.Enabled = True

        Else

            Label4.Text = ""
            GroupBoxAgente.Enabled = False

        End If

        LabelCampo1.Text = g_NomeCampo1Articolo
        LabelCampo2.Text = g_NomeCampo2Articolo
        LabelCampo3.Text = g_NomeCampo3Articolo
        LabelCampo4.Text = g_NomeCampo4Articolo

        CaricaComboRagioneSociale()

        ' Each document list is loaded with its own guard flag raised, and the flag is lowered
        ' right after.
        NonFareSelectChangeCodiceDocumentoUscita = True

        CaricaDocumentiUscita()

        NonFareSelectChangeCodiceDocumentoUscita = False

        NonFareSelectChangeCodiceDocumentoIngresso = True

        CaricaDocumentiIngresso()

        NonFareSelectChangeCodiceDocumentoIngresso = False

        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        CaricaCampo5()

        CaricaRiferimenti()

        CaricaMagazzini()

        ' The warehouse combo is editable only when several warehouses exist; the label colour
        ' reflects that state.
        If g_EsistenzaPiuMagazzini Then

            Magazzino.Enabled = True

            LabelMagazzino.BackColor = Color.FromArgb(162, 162, 128)

        Else

            Magazzino.Enabled = False

            LabelMagazzino.BackColor = Color.Silver

        End If

        Aggiorna()

        ' The totals group is only ever made visible here, and only when the view type contains
        ' "Documenti"; otherwise its designer visibility is kept.
        If TipoVisualizzazione.Text.Contains("Documenti") Then GroupBoxTipoTotali.Visible = True

    End Sub

    ''' <summary>
    ''' Both warehouse combos are filled in parallel, codes from column 1 of VMagazzini and
    ''' descriptions from column 2, so index n in one matches index n in the other. Rows 1 to 99 are
    ''' scanned and the loop stops at the first empty code. With a single warehouse only the global
    ''' code and description are listed. In both cases the selection starts on the global warehouse,
    ''' and On Error Resume Next skips any failing line.
    ''' </summary>
    Public Sub CaricaMagazzini()

        On Error Resume Next

        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()

        Magazzino.Text = ""
        Magazzino.Items.Clear()

        If g_EsistenzaPiuMagazzini Then

            CodiceMagazzino.Items.Add("Tutti")

            Magazzino.Items.Add("Tutti")

            Dim i As Integer

            For i = 1 To 99

                If VMagazzini(i, 1) <> "" Then

                    CodiceMagazzino.Items.Add(VMagazzini(i, 1))

                    Magazzino.Items.Add(VMagazzini(i, 2))

                Else

                    Exit For

                End If

            Next i

        Else

            CodiceMagazzino.Items.Add(g_CodiceMagazzino)

            Magazzino.Items.Add(g_DescrizioneMagazzino)

        End If

        CodiceMagazzino.Text = g_CodiceMagazzino

        Magazzino.Text = g_DescrizioneMagazzino

        On Error GoTo 0

    End Sub

    Private Sub ResetRagioneSociale_Click(sender As System.Object, e As System.EventArgs) Handles ResetRagioneSociale.Click

        ' Nothing to reset when all four fields are blank, which avoids a needless refresh;
        ' CodiceFiscale is cleared but not tested.
        If Trim(IndiceAnagrafica.Text) = "" And
            Trim(CodiceAnagrafica.Text) = "" And
            Trim(RagioneSociale.Text) = "" And
            Trim(PartitaIva.Text) = "" Then

            Exit Sub

        End If

        ' If IndiceAnagrafica held text, clearing it fires IndiceAnagrafica_TextChanged, which
        ' already calls Aggiorna once before the explicit call below.
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        PartitaIva.Text = ""
        CodiceFiscale.Text = ""

        Aggiorna()

    End Sub

    Private Sub ResetDate_Click(sender As System.Object, e As System.EventArgs) Handles ResetDate.Click

        ' With both boxes empty, QueryGenerale adds no date condition at all.
        Dal.Text = ""
        Al.Text = ""

        Aggiorna()

    End Sub

    Private Sub CodiceAnagrafica_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress

        ' On Enter, a lookup by code runs only when no customer index is set; Val returns 0 for
        ' empty or non-numeric text too.
        If Asc(e.KeyChar) = 13 Then

            If Val(IndiceAnagrafica.Text) = 0 Then

                CaricaDatiAnagrafica("Codice")

            End If

            RagioneSociale.Focus()

        End If

        ' Keys.Enter is 13, so marking the key as handled stops the Enter character from reaching
        ' the box.
        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter

    End Sub

    Private Sub CodiceFiscale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFiscale.KeyPress

        ' A lookup by fiscal code fills the code, name and VAT number, but CaricaDatiAnagrafica
        ' does not set IndiceAnagrafica for this case.
        If Asc(e.KeyChar) = 13 Then

            If Val(IndiceAnagrafica.Text) = 0 Then

                CaricaDatiAnagrafica("CodiceFiscale")

            End If

            RagioneSociale.Focus()

        End If

        e.Handled = Convert.ToInt32(e.KeyChar) = Keys.Enter

    End Sub

    Private Sub RagioneSociale_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress

        ' Enter refreshes with whatever name text is typed, without any lookup.
        If Asc(e.KeyChar) = 13 Then

            Aggiorna()

        End If

    End Sub

    ''' <summary>
    ''' IndiceAnagrafica.Items lines up with RagioneSociale.Items because both are filled row by row
    ''' from the same query. With SelectedIndex -1 nothing is loaded or refreshed.
    ''' </summary>
    Private Sub RagioneSociale_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged

        If RagioneSociale.SelectedIndex < 0 Then Exit Sub
        On Error Resume Next

        ' Setting the index text fires IndiceAnagrafica_TextChanged and thus Aggiorna, then the
        ' record is loaded and Aggiorna runs again with the loaded fields.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)

        CaricaDatiAnagrafica("Indice")

        Aggiorna()

        On Error GoTo 0

    End Sub

    Private Sub IndiceAnagrafica_TextChanged(sender As System.Object, e As System.EventArgs) Handles IndiceAnagrafica.TextChanged

        Aggiorna()

    End Sub

    ''' <summary>
    ''' Each combo's typed text is saved before its items are cleared and put back afterwards, so
    ''' the user's entry survives a reload. If IndiceAnagrafica held text, blanking and restoring it
    ''' fires its TextChanged handler, and so Aggiorna.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        Me.Cursor = Cursors.WaitCursor

        Dim VecchioTesto As String

        VecchioTesto = RagioneSociale.Text

        RagioneSociale.Text = ""
        RagioneSociale.Items.Clear()

        RagioneSociale.Text = VecchioTesto

        VecchioTesto = IndiceAnagrafica.Text

        IndiceAnagrafica.Text = ""
        IndiceAnagrafica.Items.Clear()

        IndiceAnagrafica.Text = VecchioTesto

        ' Only rows with Indice > 0 are read, in name order, and each row adds one item to both
        ' combos; this keeps the positions aligned for RagioneSociale_SelectedIndexChanged.
        g_Comando = " select Indice, RagioneSociale from tabellaanagrafiche where Indice > 0 ORDER by RagioneSociale "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader.HasRows Then

            Do While MyReader.Read

                IndiceAnagrafica.Items.Add(MyReader.Item("Indice"))
                RagioneSociale.Items.Add(MyReader.Item("RagioneSociale"))

            Loop

        End If

        MyReader.Close()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' CaricaDa picks the lookup column ("Indice", "Codice", "PartitaIva" or "CodiceFiscale"), and
    ''' only the first matching row is used. When no row matches, the fields keep their current
    ''' values.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        If CaricaDa = "Indice" Then g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        If CaricaDa = "Codice" Then g_Comando = " select * from TabellaAnagrafiche where codice = '" & ConvertiInStringa(CodiceAnagrafica.Text) & "' "
        ' The VAT lookup also matches a stored value that carries an "IT" prefix in front of the
        ' typed number.
        If CaricaDa = "PartitaIva" Then g_Comando = " select * from TabellaAnagrafiche where PartitaIva = '" & ConvertiInStringa(PartitaIva.Text) & "' or PartitaIva = 'IT" & ConvertiInStringa(PartitaIva.Text) & "'"
        If CaricaDa = "CodiceFiscale" Then g_Comando = " select * from TabellaAnagrafiche where CodiceFiscale = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader.HasRows Then

            MyReader.Read()

            ' Only the code and VAT lookups copy Indice back; setting it fires
            ' IndiceAnagrafica_TextChanged, so Aggiorna runs.
            If CaricaDa = "Codice" Then

                IndiceAnagrafica.Text = MyReader.Item("Indice")

            End If

            If CaricaDa = "PartitaIva" Then

                IndiceAnagrafica.Text = MyReader.Item("Indice")

            End If

            ' Appending "" turns a DBNull column into an empty string, so the text assignment does
            ' not fail.
            CodiceAnagrafica.Text = MyReader.Item("Codice") & ""
            RagioneSociale.Text = MyReader.Item("RagioneSociale") & ""
            PartitaIva.Text = MyReader.Item("PartitaIva") & ""

        End If

        MyReader.Close()

    End Sub

    Private Sub Oggi_Click(sender As Object, e As System.EventArgs) Handles Oggi.Click

        ' Now.Date drops the time, so the range covers exactly today with both ends included.
        Dal.Text = Now.Date

        Al.Text = Now.Date

        Aggiorna()

    End Sub

    ''' <summary>
    ''' Clears all nine parametric customer fields; it does not call Aggiorna.
    ''' </summary>
    Public Sub PulisciCampiParametriciAnagrafiche()

        Campo1Anagrafiche.Text = ""
        Campo2Anagrafiche.Text = ""
        Campo3Anagrafiche.Text = ""
        Campo4Anagrafiche.Text = ""
        Campo5Anagrafiche.Text = ""
        Campo6Anagrafiche.Text = ""
        Campo7Anagrafiche.Text = ""
        Campo8Anagrafiche.Text = ""
        Campo9Anagrafiche.Text = ""

    End Sub

    ''' <summary>
    ''' Errors are ignored line by line. If ExecuteReader fails, the Nothing check skips the loop,
    ''' and the failing Close is skipped as well.
    ''' </summary>
    Public Sub CaricaRiferimenti()

        On Error Resume Next

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        ComboRiferimentoDocumento.Text = ""

        ComboRiferimentoDocumento.Items.Clear()

        ComboRiferimentoDocumento.Items.Add("")

        ' Grouping with First() yields each distinct reference once, sorted; when
        ' g_ArchivioinCloud is set, the text is passed through TraduciQueryPerSQL first.
        g_Comando = " select First(ComboRiferimentoDocumento) as PrimoComboRiferimentoDocumento from TabellaDocumenti where Indice > 0 group by ComboRiferimentoDocumento ORDER by ComboRiferimentoDocumento "

        If g_ArchivioinCloud Then g_Comando = TraduciQueryPerSQL(g_Comando)

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader IsNot Nothing AndAlso MyReader.HasRows Then

            Do While MyReader.Read

                ' Null and empty references are left out, so the leading blank item stays the only
                ' "no filter" choice.
                If Not IsDBNull(MyReader.Item("PrimoComboRiferimentoDocumento")) Then

                    If MyReader.Item("PrimoComboRiferimentoDocumento") <> "" Then

                        ComboRiferimentoDocumento.Items.Add(MyReader.Item("PrimoComboRiferimentoDocumento"))

                    End If

                End If

            Loop

        End If

        MyReader.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Both agent combos start with a blank item and then get one item per active agent (Attivo =
    ''' 1), sorted by name, so the codes and names stay index-aligned. Text typed before the reload
    ''' is kept.
    ''' </summary>
    Public Sub CaricaAgenti()

        On Error Resume Next

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        Dim VecchioTxt As String

        VecchioTxt = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = VecchioTxt

        VecchioTxt = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = VecchioTxt

        CodiceAgente.Items.Add("")
        Agente.Items.Add("")

        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader IsNot Nothing AndAlso MyReader.HasRows Then

            Do While MyReader.Read

                CodiceAgente.Items.Add(MyReader.Item("Codice"))
                Agente.Items.Add(MyReader.Item("Agente"))

            Loop

        End If

        MyReader.Close()

        On Error GoTo 0

    End Sub

    Public Sub CaricaCampo1()

        ' Any error jumps to FineCaricamento, which closes the reader if one was opened; items
        ' added before the error stay in the list.
        On Error GoTo FineCaricamento

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        Dim VecchioTxt As String

        VecchioTxt = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = VecchioTxt

        Campo1.Items.Add("")

        ' Only distinct, non-empty Campo1 values from the articles are listed, after a leading
        ' blank item for no filter.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader.HasRows Then

            Do While MyReader.Read

                Campo1.Items.Add(MyReader.Item("Campo1"))

            Loop

        End If

FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaCampo1, applied to Campo2.
    ''' </summary>
    Public Sub CaricaCampo2()

        On Error GoTo FineCaricamento

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        Dim VecchioTxt As String

        VecchioTxt = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = VecchioTxt

        Campo2.Items.Add("")

        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader.HasRows Then

            Do While MyReader.Read

                Campo2.Items.Add(MyReader.Item("Campo2"))

            Loop

        End If

FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaCampo1, applied to Campo3.
    ''' </summary>
    Public Sub CaricaCampo3()

        On Error GoTo FineCaricamento

        Dim cmd As New OleDbCommand
        Dim MyReader As OleDbDataReader

        Dim VecchioTxt As String

        VecchioTxt = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = VecchioTxt

        Campo3.Items.Add("")

        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "

        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        MyReader = cmd.ExecuteReader

        If MyReader.HasRows Then

            Do While MyReader.Read

                Campo3.Items.Add(MyReader.Item("Campo3"))

            Loop

        End If

FineCaricamento:
        If MyReader IsNot Nothing Then MyReader.Close()

        On Error GoTo 0

    End Sub

#End Region

End Class
