''' <summary>
''' Maintains the rows of TabellaProgrammazioneInterventi. A grid lists them newest first, and
''' choosing a row copies its cells into the edit fields. From those fields SalvaProgrammazione
''' inserts or updates the row, and CancellaProgrammazione deletes it together with its
''' TabellaInterventiProgrammati rows. The customer comes from TabellaAnagrafiche, either by typing
''' a code and pressing Enter or by picking from a RagioneSociale list that is requeried on each key
''' release; loading a customer always clears and reloads the destination list, whose items are
''' paired by position with the hidden IndiceAnagrafica and IndiceDestinazione lists. Every data
''' method builds its SQL in the shared g_Comando and runs it on ConnessioneDB, and
''' ModificheApportate records whether anything was written so F_InterventiProgrammati can be told
''' on close.
''' </summary>
Public Class F_ProgrammazioneInterventi
    ''' <summary>
    ''' Set True right after a delete made through the image column, so the next grid Click, raised
    ''' by the refresh's selection change, only clears the selection instead of reloading a row; a
    ''' mouse press on the grid sets it back to False.
    ''' </summary>
    Dim NoGrigliaClick As Boolean
    ''' <summary>
    ''' Raised before the description options dialog opens, so that the next Activated reloads the
    ''' description list exactly once and then lowers it.
    ''' </summary>
    Dim AggiornaComboDescrizioneInterventoProgrammato As Boolean
    ''' <summary>
    ''' Kept True only while CaricaDatiDestinazione writes the destination name, so the
    ''' SelectedIndexChanged that this write can raise does not start a second, nested load of the
    ''' same destination.
    ''' </summary>
    Dim NonEffetturaSelectIndexChangedRagiorneSocialeDestinazione As Boolean
    ''' <summary>
    ''' Becomes True after any save or delete, and is reset at the end of Load so the initial
    ''' loading does not count as a change.
    ''' </summary>
    Dim ModificheApportate As Boolean

    Private Sub F_ProgrammazioneInterventi_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
        ' The reload runs only when the flag was raised by
        ' ConfiguraDescrizioneInterventoProgrammato_Click; clearing it makes later activations
        ' skip the query.
        If AggiornaComboDescrizioneInterventoProgrammato = True Then
            CaricaComboDescrizioneInterventoProgrammato()
            AggiornaComboDescrizioneInterventoProgrammato = False
        End If
    End Sub

    Private Sub F_ProgrammazioneInterventi_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Width and height are passed as text and the window state as its numeric enum value, all
        ' under the form's Name.
        SalvaDimensioniDelForm(Me.Name, CStr(Me.Width), CStr(Me.Height), CInt(Me.WindowState))

        ' Tells the interventions form whether to refresh its grid when it is next activated:
        ' False if this session only browsed, True after any save or delete.
        F_InterventiProgrammati.AggiornaGrigliaInterventiInActivated = ModificheApportate
    End Sub

    Private Sub F_ProgrammazioneInterventi_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' Sizing depends on the Full key in ResizeForm.ini in the shared folder: "No" applies the
        ' stored width and height and centres the form, "Si" maximises it, and a missing file or
        ' any other value keeps the designer size.
        If IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = CInt(LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False))
                Me.Height = CInt(LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False))
                ' Integer division centres the form in the working area; for example, a 1080-high
                ' area and a 600-high form give Top = 540 - 300 = 240.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
            Else
                If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                    Me.WindowState = FormWindowState.Maximized
                End If
            End If
        End If
    End Sub

    Private Sub F_ProgrammazioneInterventi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The shared icon is applied only when the global flag says one has been set.
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix    -    Programmazione Interventi"
        ' The company name is appended in double quotes (Chr(34)). For Access it is the database
        ' file name without extension, so "C:\Dati\Ditta.mdb" gives "Ditta"; for SQLServerLocale
        ' it is the database name; any other type keeps the bare title.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
        End Select

        GrigliaProgrammazioni.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaProgrammazioni.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaProgrammazioni.DefaultCellStyle.ForeColor = Color.Black

        ' The customer list and the description list are filled before the grid, so that those
        ' controls are ready by the time the grid's selection events can start copying row values
        ' into them.
        CaricaComboRagioneSociale()
        CaricaComboDescrizioneInterventoProgrammato()
        AggiornaGrigliaProgrammazioni()

        ' Placed after all the loading so that nothing done during Load counts as a change to
        ' report on close.
        ModificheApportate = False
    End Sub
    ''' <summary>
    ''' Rebuilds the description drop-down from the TabellaDatiCombo rows whose RiferimentoCombo
    ''' equals the key that ConfiguraDescrizioneInterventoProgrammato_Click stores in
    ''' g_RiferimentoCombo, in NumeroRiga order. Resume Next makes any failing statement fall
    ''' through to the next one, which is why the reader is tested against Nothing before use.
    ''' </summary>
    Sub CaricaComboDescrizioneInterventoProgrammato()
        On Error Resume Next
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDR As OleDb.OleDbDataReader
        Dim DescrizioneInterventoProgrammatoSelected As String
        ' The current text is kept and written back at the end, so a description already on screen
        ' survives the reload even if it is no longer among the options.
        DescrizioneInterventoProgrammatoSelected = DescrizioneInterventoProgrammato.Text
        DescrizioneInterventoProgrammato.Text = ""
        DescrizioneInterventoProgrammato.Items.Clear()

        ' A blank first entry lets the user choose no description.
        DescrizioneInterventoProgrammato.Items.Add("")

        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = " & Chr(39) & "F_ProgrammazioneInterventi_DescrizioneInterventoProgrammato" & Chr(39) & " ORDER BY NumeroRiga"
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyDR = MyCommand.ExecuteReader

        If MyDR IsNot Nothing AndAlso MyDR.HasRows = True Then
            Do While MyDR.Read() = True

                ' Rows with an empty Descrizione are left out, so only real options are listed.
                If MyDR.Item("Descrizione") <> "" Then
                    DescrizioneInterventoProgrammato.Items.Add(MyDR.Item("Descrizione"))
                End If

            Loop
        End If
        MyDR.Close()
        MyDR = Nothing
        DescrizioneInterventoProgrammato.Text = DescrizioneInterventoProgrammatoSelected

        ' Turns error trapping back off so that callers are not affected by Resume Next.
        On Error GoTo 0
    End Sub
    Private Sub Chiudi_Click(sender As Object, e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts the form back into new-record state. Clearing IndiceProgrammazione switches the save
    ''' button to "Crea", Cadenza falls back to "Annuale", and the customer and destination fields
    ''' are cleared through their own helpers.
    ''' </summary>
    Sub PulisciCampi()
        IndiceProgrammazione.Text = "" : Mese.Text = "" : DescrizioneInterventoProgrammato.Text = ""
        Cadenza.Text = "Annuale"
        PulisciCampiAnagrafica()
        PulisciCampiDestinazione()
        ' With no row selected, a later Save takes the insert path, because IndiceProgrammazione
        ' is empty.
        GrigliaProgrammazioni.ClearSelection()
    End Sub

    ''' <summary>
    ''' Clears the customer and then reloads the destination list for an empty IndiceAnagrafica;
    ''' since Val("") is 0, the reload asks for destinations of customer 0.
    ''' </summary>
    Public Sub PulisciCampiAnagrafica()
        RagioneSociale.Text = "" : CodiceAnagrafica.Text = "" : IndiceAnagrafica.Text = "" : Indirizzo.Text = "" : Cap.Text = "" : Comune.Text = "" : Provincia.Text = ""
        PulisciCampiDestinazione()
        CaricaComboRagioneSocialeDestinazione()
    End Sub
    ''' <summary>
    ''' Pressing Enter in the code box looks the customer up by code and moves on to the name box;
    ''' any Enter is swallowed so the box does not beep.
    ''' </summary>
    Private Sub CodiceAnagrafica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress

        ' --- Codice ASCII dei tasti premuti ----
        '
        ' 13 - Enter
        '  8 - Backspace
        ' --------------------------------------

        Dim Tasto As Short
        Dim CodiceCarattere As Integer

        Tasto = Asc(e.KeyChar)

        If Tasto = 13 Then                 ' Se premo Enter
            e.Handled = True             ' per evitare il BEEP
            ' The lookup runs only while no customer index is set (Val gives 0), so Enter does not
            ' replace a customer that is already loaded; the user must reset the customer first.
            If Val(IndiceAnagrafica.Text) = 0 Then : CaricaDatiAnagrafica("Codice") : End If
            RagioneSociale.Focus()       ' e passo alla variabile successiva
        End If

        CodiceCarattere = Convert.ToInt32(e.KeyChar) ' elimina il segnale acustico di avviso

        If CodiceCarattere = 13 Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Backspace in the name box unlinks the loaded customer: the index, the code, the address and
    ''' the destination are all cleared, so an edited name never stays tied to the old Indice.
    ''' </summary>
    Private Sub RagioneSociale_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RagioneSociale.KeyPress

        ' --- Codice ASCII dei tasti premuti ----
        '
        ' 13 - Enter
        '  8 - Backspace
        ' --------------------------------------

        Dim Tasto As Short

        Tasto = Asc(e.KeyChar)

        If Tasto = 8 Then                 ' Se premo Backspace cancella riferimento Id
            PulisciCampiAnagrafica()
        End If

    End Sub

    ''' <summary>
    ''' Delete does the same as Backspace in RagioneSociale_KeyPress: it clears the whole customer
    ''' and its destination.
    ''' </summary>
    Private Sub RagioneSociale_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyDown
        If e.KeyCode = Keys.Delete Then
            PulisciCampiAnagrafica()
        End If
    End Sub

    Private Sub RagioneSociale_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp
        ' Each comparison with False is evaluated first, so the test is true for any key other
        ' than Up and Down. Arrow keys therefore move through the current list, while every other
        ' key release requeries the list from the typed text.
        If e.KeyCode = Keys.Up = False And e.KeyCode = Keys.Down = False Then
            CaricaComboRagioneSociale()
        End If
    End Sub
    Private Sub RagioneSociale_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        ' SelectedIndex is -1 when the text was typed or the list was cleared, so there is no
        ' paired Indice to read.
        If RagioneSociale.SelectedIndex < 0 Then Exit Sub
        On Error Resume Next

        ' IndiceAnagrafica holds the customer Indice at the same position as each name in
        ' RagioneSociale. With SelectedIndex -1 (text typed or list cleared) nothing is loaded.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)
        ' The customer is loaded by Indice, which also reloads the destination list for that
        ' customer.
        CaricaDatiAnagrafica("Indice")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills the name list with at most 99 customers whose RagioneSociale sorts at or after the
    ''' typed text, and fills the hidden IndiceAnagrafica list in step so that the two lists share
    ''' positions. Typing "Ro", for example, lists names from the first one at or after "Ro" onward
    ''' in alphabetical order, which can include names that do not start with "Ro".
    ''' </summary>
    Sub CaricaComboRagioneSociale()
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDR As OleDb.OleDbDataReader
        Dim RagioneSocialeSelectionStart As Long
        Dim RagioneSocialeSelectionLength As Long

        ' The caret and the selection are saved because clearing the items can disturb the edit
        ' portion of the combo while the user is typing.
        RagioneSocialeSelectionStart = RagioneSociale.SelectionStart
        RagioneSocialeSelectionLength = RagioneSociale.SelectionLength

        IndiceAnagrafica.Items.Clear()

        RagioneSociale.Items.Clear()

        RagioneSociale.SelectionStart = RagioneSocialeSelectionStart
        RagioneSociale.SelectionLength = RagioneSocialeSelectionLength

        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche where RagioneSociale >= ? ORDER by RagioneSociale "
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        ' OleDb binds "?" placeholders by position, not by name, so this single parameter feeds
        ' the single "?".
        MyCommand.Parameters.AddWithValue("@RagioneSociale", RagioneSociale.Text)
        MyDR = MyCommand.ExecuteReader
        ' With no matching names both lists stay empty and the typed text is left as it is.
        If MyDR.HasRows = True Then
            Do While MyDR.Read() = True
                RagioneSociale.Items.Add(MyDR.Item("RagioneSociale"))
                IndiceAnagrafica.Items.Add(MyDR.Item("Indice"))
            Loop
        End If
        MyDR.Close()
        MyDR = Nothing
    End Sub
    ''' <summary>
    ''' Loads one customer into the fields. CaricaDa "Indice" looks it up by the IndiceAnagrafica
    ''' text and "Codice" by the code box. Only the first returned row is read, and if nothing
    ''' matches the customer fields keep their values. In every case the destination is then cleared
    ''' and reloaded for the resulting IndiceAnagrafica.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDr As OleDb.OleDbDataReader

        If CaricaDa = "Indice" Then
            ' Val turns the text into a number, so "12" gives 12 and an empty box gives 0.
            g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        End If

        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            MyCommand.Parameters.AddWithValue("@Codice", CodiceAnagrafica.Text)
        End If


        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyDr = MyCommand.ExecuteReader
        If MyDr.HasRows = True Then
            MyDr.Read()

            If CaricaDa = "Codice" Then
                ' A lookup by code has to copy the found Indice back into IndiceAnagrafica,
                ' because SalvaProgrammazione and the destination query both read the customer
                ' from that box.
                IndiceAnagrafica.Text = MyDr.Item("Indice")
            End If

            If CaricaDa = "PartitaIva" Then
                IndiceAnagrafica.Text = MyDr.Item("Indice")
            End If

            If CaricaDa = "CodiceFiscale" Then
                IndiceAnagrafica.Text = MyDr.Item("Indice")
            End If

            CodiceAnagrafica.Text = MyDr.Item("Codice")
            RagioneSociale.Text = MyDr.Item("RagioneSociale")
            Indirizzo.Text = MyDr.Item("Indirizzo")
            Cap.Text = MyDr.Item("Cap")
            Comune.Text = MyDr.Item("Comune")
            Provincia.Text = MyDr.Item("Provincia")
        End If
        MyDr.Close()

        ' This always runs, even when no customer was found, so a destination from a previous
        ' customer never stays on screen.
        PulisciCampiDestinazione()
        CaricaComboRagioneSocialeDestinazione()
    End Sub

    Public Sub PulisciCampiDestinazione()
        ' "..." is also the text CaricaDatiDestinazione shows for a destination that has no code.
        IndiceDestinazione.Text = "" : LabelCodiceDestinazione.Text = "..." : RagioneSocialeDestinazione.Text = "" : IndirizzoDestinazione.Text = "" : CapDestinazione.Text = "" : ComuneDestinazione.Text = "" : ProvinciaDestinazione.Text = "" : StatoDestinazione.Text = "" : TelefonoDestinazione.Text = "" : ZonaDestinazione.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the destination names and the hidden IndiceDestinazione list for the current
    ''' customer, keeping them paired by position. If no destination name is typed, the destination
    ''' flagged Predefinita is then loaded into the fields.
    ''' </summary>
    Public Sub CaricaComboRagioneSocialeDestinazione()
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDR As OleDb.OleDbDataReader
        Dim RagioneSocialeDestinazioneSelected As String
        Dim IndiceDestinazioneSelected As String
        Dim IndicePredefinito As Long

        ' Each text is cleared before Items.Clear and written back afterwards, so a value already
        ' typed or loaded survives the rebuild.
        RagioneSocialeDestinazioneSelected = RagioneSocialeDestinazione.Text : RagioneSocialeDestinazione.Text = ""
        RagioneSocialeDestinazione.Items.Clear() : RagioneSocialeDestinazione.Text = RagioneSocialeDestinazioneSelected

        IndiceDestinazioneSelected = IndiceDestinazione.Text : IndiceDestinazione.Text = ""
        IndiceDestinazione.Items.Clear() : IndiceDestinazione.Text = IndiceDestinazioneSelected

        g_Comando = " select Indice, RagioneSocialeDestinazione, Predefinita from TabellaDestinazioniAnagrafica where IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & " ORDER by Indice "
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyDR = MyCommand.ExecuteReader
        If MyDR.HasRows = True Then
            Do While MyDR.Read() = True
                ' Rows with a null name are skipped in both lists at once, which keeps the
                ' positions of the two lists aligned.
                If IsDBNull(MyDR.Item("RagioneSocialeDestinazione")) = False Then
                    RagioneSocialeDestinazione.Items.Add(MyDR.Item("RagioneSocialeDestinazione"))
                    IndiceDestinazione.Items.Add(MyDR.Item("Indice"))

                    ' A row qualifies only when Predefinita = 1 and no destination name is shown.
                    ' Later rows overwrite earlier ones, so with rows of Indice 4 (Predefinita 0),
                    ' 7 (1) and 9 (1) and an empty name, IndicePredefinito ends at 9.
                    If CBool(MyDR.Item("Predefinita") = 1 And RagioneSocialeDestinazione.Text = "") = True Then
                        IndicePredefinito = MyDR.Item("Indice")
                    End If
                End If
            Loop
        End If
        MyDR.Close()
        MyDR = Nothing

        ' IndicePredefinito stays 0 when no row qualified, and then the fields are left untouched.
        ' This is why reloading after a grid click keeps the destination that was saved with the
        ' row: its name is already filled in.
        If IndicePredefinito > 0 Then
            IndiceDestinazione.Text = CStr(IndicePredefinito)
            CaricaDatiDestinazione()
        End If

    End Sub


    Private Sub RagioneSocialeDestinazione_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.SelectedIndexChanged
        On Error Resume Next

        If NonEffetturaSelectIndexChangedRagiorneSocialeDestinazione = True Then : Exit Sub : End If

        ' The chosen position in the name list gives the Indice at the same position in the hidden
        ' IndiceDestinazione list.
        IndiceDestinazione.Text = IndiceDestinazione.Items(RagioneSocialeDestinazione.SelectedIndex)
        CaricaDatiDestinazione()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Loads the destination whose Indice equals IndiceDestinazione into the destination fields, or
    ''' clears them if no row matches. Appending "" turns a DBNull column into an empty string, and
    ''' the Finally block closes the reader even if a read fails.
    ''' </summary>
    Public Sub CaricaDatiDestinazione()
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDr As OleDb.OleDbDataReader

        g_Comando = " select * from TabellaDestinazioniAnagrafica where Indice = " & Val(IndiceDestinazione.Text) & " "
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyDr = MyCommand.ExecuteReader
        Try
        If MyDr.HasRows = True Then
            MyDr.Read()
            ' The flag is raised only around the name write, because that write is the one that
            ' can raise SelectedIndexChanged on the destination combo.
            NonEffetturaSelectIndexChangedRagiorneSocialeDestinazione = True
            If IsDBNull(MyDr.Item("CodiceDestinazione")) = False Then
                ' A destination with code D03, for example, shows "(Cod. D03)"; a null code shows
                ' the same "..." that PulisciCampiDestinazione sets.
                LabelCodiceDestinazione.Text = "(Cod. " & MyDr.Item("CodiceDestinazione") & ")"
            Else
                LabelCodiceDestinazione.Text = "..."
            End If
            RagioneSocialeDestinazione.Text = MyDr.Item("RagioneSocialeDestinazione") & ""
            NonEffetturaSelectIndexChangedRagiorneSocialeDestinazione = False
            IndirizzoDestinazione.Text = MyDr.Item("IndirizzoDestinazione") & ""
            CapDestinazione.Text = MyDr.Item("CapDestinazione") & ""
            ComuneDestinazione.Text = MyDr.Item("ComuneDestinazione") & ""
            ProvinciaDestinazione.Text = MyDr.Item("ProvinciaDestinazione") & ""
            StatoDestinazione.Text = MyDr.Item("StatoDestinazione") & ""
            TelefonoDestinazione.Text = MyDr.Item("TelefonoDestinazione") & ""
            ZonaDestinazione.Text = MyDr.Item("ZonaDestinazione") & ""
        Else
            PulisciCampiDestinazione()
        End If
        Finally
            MyDr.Close()
        End Try
        MyDr = Nothing
    End Sub

    Private Sub ResetCampiDestinazione_Click(sender As Object, e As System.EventArgs) Handles ResetCampiDestinazione.Click
        ' Only the destination is cleared; the customer stays loaded, so the user can pick another
        ' destination for the same customer.
        PulisciCampiDestinazione()
        RagioneSocialeDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' Each hint label lies over its empty box. Clicking the label hides it and focuses the box,
    ''' GotFocus hides it and selects any existing text, and LostFocus shows it again when the box
    ''' is empty. The destination fields below repeat this pattern.
    ''' </summary>
    Private Sub LabelCodice_Click(sender As Object, e As System.EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    Private Sub CodiceAnagrafica_GotFocus(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodice.Visible = False
        If CodiceAnagrafica.Text <> "" Then : CodiceAnagrafica.SelectAll() : End If
    End Sub

    Private Sub CodiceAnagrafica_LostFocus(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub CodiceAnagrafica_TextChanged(sender As Object, e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        ' The focus check lets a box that is cleared by code, while the user is elsewhere, show
        ' its hint, while a box the user empties while typing stays without it.
        If CodiceAnagrafica.Text = "" And CodiceAnagrafica.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub LabelRagioneSociale_Click(sender As Object, e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    Private Sub RagioneSociale_GotFocus(sender As Object, e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then : RagioneSociale.SelectAll() : End If
    End Sub

    Private Sub RagioneSociale_LostFocus(sender As Object, e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    Private Sub RagioneSociale_TextChanged(sender As Object, e As System.EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The same hint pattern as for the customer code, here for the destination name.
    ''' </summary>
    Private Sub LabelRagioneSocialeDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelRagioneSocialeDestinazione.Click
        LabelRagioneSocialeDestinazione.Visible = False
        RagioneSocialeDestinazione.Focus()
    End Sub

    Private Sub RagioneSocialeDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.GotFocus
        LabelRagioneSocialeDestinazione.Visible = False
        If RagioneSocialeDestinazione.Text <> "" Then : RagioneSocialeDestinazione.SelectAll() : End If
    End Sub

    Private Sub RagioneSocialeDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.LostFocus
        If RagioneSocialeDestinazione.Text = "" Then
            LabelRagioneSocialeDestinazione.Visible = True
        Else
            LabelRagioneSocialeDestinazione.Visible = False
        End If
    End Sub

    Private Sub RagioneSocialeDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        ' A destination cleared by PulisciCampiDestinazione shows its hint again, because that box
        ' is not focused when it is cleared.
        If RagioneSocialeDestinazione.Text = "" And RagioneSocialeDestinazione.Focused = False Then
            LabelRagioneSocialeDestinazione.Visible = True
        Else
            LabelRagioneSocialeDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelIndirizzoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelIndirizzoDestinazione.Click
        LabelIndirizzoDestinazione.Visible = False
        IndirizzoDestinazione.Focus()
    End Sub

    Private Sub IndirizzoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles IndirizzoDestinazione.GotFocus
        LabelIndirizzoDestinazione.Visible = False
        If IndirizzoDestinazione.Text <> "" Then : IndirizzoDestinazione.SelectAll() : End If
    End Sub

    Private Sub IndirizzoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles IndirizzoDestinazione.LostFocus
        If IndirizzoDestinazione.Text = "" Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub

    Private Sub IndirizzoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles IndirizzoDestinazione.TextChanged
        If IndirizzoDestinazione.Text = "" And IndirizzoDestinazione.Focused = False Then
            LabelIndirizzoDestinazione.Visible = True
        Else
            LabelIndirizzoDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelCapDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelCapDestinazione.Click
        LabelCapDestinazione.Visible = False
        CapDestinazione.Focus()
    End Sub

    Private Sub CapDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles CapDestinazione.GotFocus
        LabelCapDestinazione.Visible = False
        If CapDestinazione.Text <> "" Then : CapDestinazione.SelectAll() : End If
    End Sub

    Private Sub CapDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles CapDestinazione.LostFocus
        If CapDestinazione.Text = "" Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub

    Private Sub CapDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles CapDestinazione.TextChanged
        If CapDestinazione.Text = "" And CapDestinazione.Focused = False Then
            LabelCapDestinazione.Visible = True
        Else
            LabelCapDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelComuneDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelComuneDestinazione.Click
        LabelComuneDestinazione.Visible = False
        ComuneDestinazione.Focus()
    End Sub

    Private Sub ComuneDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles ComuneDestinazione.GotFocus
        LabelComuneDestinazione.Visible = False
        If ComuneDestinazione.Text <> "" Then : ComuneDestinazione.SelectAll() : End If
    End Sub

    Private Sub ComuneDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles ComuneDestinazione.LostFocus
        If ComuneDestinazione.Text = "" Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub

    Private Sub ComuneDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles ComuneDestinazione.TextChanged
        If ComuneDestinazione.Text = "" And ComuneDestinazione.Focused = False Then
            LabelComuneDestinazione.Visible = True
        Else
            LabelComuneDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelProvinciaDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelProvinciaDestinazione.Click
        LabelProvinciaDestinazione.Visible = False
        ProvinciaDestinazione.Focus()
    End Sub

    Private Sub ProvinciaDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles ProvinciaDestinazione.GotFocus
        LabelProvinciaDestinazione.Visible = False
        If ProvinciaDestinazione.Text <> "" Then : ProvinciaDestinazione.SelectAll() : End If
    End Sub

    Private Sub ProvinciaDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles ProvinciaDestinazione.LostFocus
        If ProvinciaDestinazione.Text = "" Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub

    Private Sub ProvinciaDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles ProvinciaDestinazione.TextChanged
        If ProvinciaDestinazione.Text = "" And ProvinciaDestinazione.Focused = False Then
            LabelProvinciaDestinazione.Visible = True
        Else
            LabelProvinciaDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelTelefonoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelTelefonoDestinazione.Click
        LabelTelefonoDestinazione.Visible = False
        TelefonoDestinazione.Focus()
    End Sub

    Private Sub TelefonoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.GotFocus
        LabelTelefonoDestinazione.Visible = False
        If TelefonoDestinazione.Text <> "" Then : TelefonoDestinazione.SelectAll() : End If
    End Sub

    Private Sub TelefonoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.LostFocus
        If TelefonoDestinazione.Text = "" Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub TelefonoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles TelefonoDestinazione.TextChanged
        If TelefonoDestinazione.Text = "" And TelefonoDestinazione.Focused = False Then
            LabelTelefonoDestinazione.Visible = True
        Else
            LabelTelefonoDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelStatoDestinazione_Click(sender As Object, e As System.EventArgs) Handles LabelStatoDestinazione.Click
        LabelStatoDestinazione.Visible = False
        StatoDestinazione.Focus()
    End Sub

    Private Sub StatoDestinazione_GotFocus(sender As Object, e As System.EventArgs) Handles StatoDestinazione.GotFocus
        LabelStatoDestinazione.Visible = False
        If StatoDestinazione.Text <> "" Then : StatoDestinazione.SelectAll() : End If
    End Sub

    Private Sub StatoDestinazione_LostFocus(sender As Object, e As System.EventArgs) Handles StatoDestinazione.LostFocus
        If StatoDestinazione.Text = "" Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    Private Sub StatoDestinazione_TextChanged(sender As Object, e As System.EventArgs) Handles StatoDestinazione.TextChanged
        If StatoDestinazione.Text = "" And StatoDestinazione.Focused = False Then
            LabelStatoDestinazione.Visible = True
        Else
            LabelStatoDestinazione.Visible = False
        End If
    End Sub

    Private Sub LabelZonaDestinazione_Click(sender As Object, e As EventArgs) Handles LabelZonaDestinazione.Click
    End Sub

    Private Sub ZonaDestinazione_GotFocus(sender As Object, e As EventArgs) Handles ZonaDestinazione.GotFocus
        LabelZonaDestinazione.Visible = False
        If ZonaDestinazione.Text <> "" Then : ZonaDestinazione.SelectAll() : End If
    End Sub

    ''' <summary>
    ''' Enter is swallowed here so that it does not beep in the zone box; other keys pass through
    ''' unchanged.
    ''' </summary>
    Private Sub ZonaDestinazione_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ZonaDestinazione.KeyPress
        Dim Tasto As Short
        ' --- Codice ASCII dei tasti premuti ----
        '
        ' 13 - Enter
        '  8 - Backspace
        ' --------------------------------------

        Tasto = Asc(e.KeyChar)

        Dim CodiceCarattere As Integer = Convert.ToInt32(e.KeyChar) ' elimina il segnale acustico di avviso
        If CodiceCarattere = 13 Then
            e.Handled = True
        End If

    End Sub

    Private Sub ZonaDestinazione_LostFocus(sender As Object, e As EventArgs) Handles ZonaDestinazione.LostFocus
        If ZonaDestinazione.Text = "" Then
            LabelZonaDestinazione.Visible = True
        Else
            LabelZonaDestinazione.Visible = False
        End If
    End Sub

    Private Sub ZonaDestinazione_TextChanged(sender As Object, e As EventArgs) Handles ZonaDestinazione.TextChanged
        If ZonaDestinazione.Text = "" And ZonaDestinazione.Focused = False Then
            LabelZonaDestinazione.Visible = True
        Else
            LabelZonaDestinazione.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared option editor on the description key, and then refreshes the description
    ''' list of this form.
    ''' </summary>
    Private Sub ConfiguraDescrizioneInterventoProgrammato_Click(sender As Object, e As EventArgs) Handles ConfiguraDescrizioneInterventoProgrammato.Click
        On Error Resume Next

        ' Disposing the default instance makes the next reference to F_DatiCombo create a fresh
        ' form; Resume Next ignores any error while disposing.
        F_DatiCombo.Dispose()
        On Error GoTo 0

        F_DatiCombo.LabelTitolo.Text = "Descrizione Interventi Programmati"
        ' g_RiferimentoCombo carries the same key that CaricaComboDescrizioneInterventoProgrammato
        ' filters on, and the flag makes the Activated handler reload the list after the dialog
        ' closes.
        g_RiferimentoCombo = "F_ProgrammazioneInterventi_DescrizioneInterventoProgrammato" : AggiornaComboDescrizioneInterventoProgrammato = True
        F_DatiCombo.ShowDialog()
        F_ProgrammazioneInterventi_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
        ' The key is cleared only after ShowDialog returns, because ShowDialog blocks until the
        ' dialog is closed.
        g_RiferimentoCombo = ""
    End Sub

    Private Sub ResetCampiCliente_Click(sender As Object, e As EventArgs) Handles ResetCampiCliente.Click
        ' Clears the customer together with its destination and puts the cursor in the code box,
        ' ready for a new lookup.
        PulisciCampiAnagrafica()
        CodiceAnagrafica.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch, with all of TabellaProgrammazioneInterventi ordered by
    ''' Indice descending. The grid is hidden while the columns are recreated and bound to the
    ''' DefaultView of a new DataSet. Columns are inserted at fixed positions that other handlers
    ''' rely on: GrigliaProgrammazioni_Click reads cells 0 to 11, 13, 14, 16 and 17, and column 15
    ''' is the delete image. Any change to this order must be made in those handlers as well.
    ''' </summary>
    Sub AggiornaGrigliaProgrammazioni()
        Dim SQLDA As OleDb.OleDbDataAdapter
        Dim SQLDS As Data.DataSet

        Dim DgvTxtCol As DataGridViewTextBoxColumn

        GrigliaProgrammazioni.Visible = False

        GrigliaProgrammazioni.DataSource = Nothing
        ' The data source is released first, so the row count can be set by hand before the
        ' columns are dropped.
        GrigliaProgrammazioni.RowCount = 1
        ' Dropping the old columns keeps them from piling up on each refresh.
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        GrigliaProgrammazioni.CurrentCell = Nothing
        GrigliaProgrammazioni.ColumnCount = 0
        GrigliaProgrammazioni.Refresh()
        ' With auto-generation off, only the columns defined below appear, each one bound through
        ' its DataPropertyName.
        GrigliaProgrammazioni.AutoGenerateColumns = False

        Dim SqlClient As String = "Select * From TabellaProgrammazioneInterventi ORDER By Indice DESC"

        Try
            SQLDS = New Data.DataSet
            SQLDA = New OleDb.OleDbDataAdapter(SqlClient, ConnessioneDB)
            ' The DataSet is new on every call, so the grid never shows rows left over from a
            ' previous load.
            SQLDA.Fill(SQLDS, "TabellaProgrammazioneInterventi")

            DgvTxtCol = New DataGridViewTextBoxColumn
            DgvTxtCol.DataPropertyName = "Indice"
            DgvTxtCol.HeaderText = "Indice"
            DgvTxtCol.Name = "Indice"

            Dim DgvTxtCol2 As DataGridViewTextBoxColumn
            DgvTxtCol2 = New DataGridViewTextBoxColumn
            DgvTxtCol2.DataPropertyName = "IndiceAnagrafica"
            DgvTxtCol2.HeaderText = "IndiceAnagrafica"
            DgvTxtCol2.Name = "IndiceAnagrafica"

            Dim DgvTxtCol3 As DataGridViewTextBoxColumn
            DgvTxtCol3 = New DataGridViewTextBoxColumn
            DgvTxtCol3.DataPropertyName = "CodiceAnagrafica"
            DgvTxtCol3.HeaderText = ""
            DgvTxtCol3.Name = "CodiceAnagrafica"
            DgvTxtCol3.Width = 50

            Dim DgvTxtCol4 As DataGridViewTextBoxColumn
            DgvTxtCol4 = New DataGridViewTextBoxColumn
            DgvTxtCol4.DataPropertyName = "RagioneSociale"
            DgvTxtCol4.HeaderText = "Ragione Sociale"
            DgvTxtCol4.Name = "RagioneSociale"
            DgvTxtCol4.Width = 150

            Dim Col6 As DataGridViewTextBoxColumn
            Col6 = New DataGridViewTextBoxColumn
            Col6.DataPropertyName = "RagioneSocialeDestinazione"
            Col6.HeaderText = "Destinazione"
            Col6.Name = "RagioneSocialeDestinazione"
            Col6.Width = 100


            Dim Col7 As DataGridViewTextBoxColumn
            Col7 = New DataGridViewTextBoxColumn
            Col7.DataPropertyName = "IndirizzoDestinazione"
            Col7.HeaderText = "Indirizzo"
            Col7.Name = "IndirizzoDestinazione"
            Col7.Width = 300

            Dim DgvTxtCol5 As DataGridViewTextBoxColumn
            DgvTxtCol5 = New DataGridViewTextBoxColumn
            DgvTxtCol5.DataPropertyName = "CapDestinazione"
            DgvTxtCol5.HeaderText = "Cap"
            DgvTxtCol5.Name = "CapDestinazione"
            DgvTxtCol5.Width = 60

            Dim DgvTxtCol6 As DataGridViewTextBoxColumn
            DgvTxtCol6 = New DataGridViewTextBoxColumn
            DgvTxtCol6.DataPropertyName = "ComuneDestinazione"
            DgvTxtCol6.HeaderText = "Comune"
            DgvTxtCol6.Name = "ComuneDestinazione"
            DgvTxtCol6.Width = 150

            Dim DgvTxtCol11 As DataGridViewTextBoxColumn
            DgvTxtCol11 = New DataGridViewTextBoxColumn
            DgvTxtCol11.DataPropertyName = "ProvinciaDestinazione"
            DgvTxtCol11.HeaderText = "Provincia"
            DgvTxtCol11.Name = "ProvinciaDestinazione"
            DgvTxtCol11.Width = 40

            Dim DgvTxtCol12 As DataGridViewTextBoxColumn
            DgvTxtCol12 = New DataGridViewTextBoxColumn
            DgvTxtCol12.DataPropertyName = "StatoDestinazione"
            DgvTxtCol12.HeaderText = "Stato"
            DgvTxtCol12.Name = "StatoDestinazione"
            DgvTxtCol12.Width = 100

            Dim DgvTxtCol13 As DataGridViewTextBoxColumn
            DgvTxtCol13 = New DataGridViewTextBoxColumn
            DgvTxtCol13.DataPropertyName = "TelefonoDestinazione"
            DgvTxtCol13.HeaderText = "Telefono"
            DgvTxtCol13.Name = "TelefonoDestinazione"
            DgvTxtCol13.Width = 100

            Dim DgvTxtCol14 As DataGridViewTextBoxColumn
            DgvTxtCol14 = New DataGridViewTextBoxColumn
            DgvTxtCol14.DataPropertyName = "ZonaDestinazione"
            DgvTxtCol14.HeaderText = "Zona"
            DgvTxtCol14.Name = "ZonaDestinazione"
            DgvTxtCol14.Width = 100

            Dim DgvTxtCol8 As DataGridViewTextBoxColumn
            DgvTxtCol8 = New DataGridViewTextBoxColumn
            DgvTxtCol8.DataPropertyName = "DescrizioneDestinazione"
            DgvTxtCol8.HeaderText = "c/o"
            DgvTxtCol8.Name = "DescrizioneDestinazione"
            ' Fill mode lets the c/o column take whatever width the fixed-width columns leave
            ' free.
            DgvTxtCol8.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            Dim Col5 As DataGridViewTextBoxColumn
            Col5 = New DataGridViewTextBoxColumn
            Col5.DataPropertyName = "DescrizioneInterventoProgrammato"
            Col5.HeaderText = "Descrizione"
            Col5.Name = "DescrizioneInterventoProgrammato"
            Col5.Width = 200

            Dim Col8 As DataGridViewTextBoxColumn
            Col8 = New DataGridViewTextBoxColumn
            Col8.DataPropertyName = "Mese"
            Col8.HeaderText = "Mese"
            Col8.Name = "Mese"
            Col8.DefaultCellStyle.BackColor = Color.WhiteSmoke
            Col8.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
            Col8.Width = 80

            ' This column is not bound to data: every row shows the image of PulsantePerImmagine,
            ' and a click on it deletes that row in GrigliaProgrammazioni_Click.
            Dim Col9 As DataGridViewImageColumn
            Col9 = New DataGridViewImageColumn
            Col9.Image = PulsantePerImmagine.Image
            Col9.DataPropertyName = ""
            Col9.HeaderText = ""
            Col9.Name = ""
            Col9.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Col9.Width = 30

            Dim Col10 As DataGridViewTextBoxColumn
            Col10 = New DataGridViewTextBoxColumn
            Col10.DataPropertyName = "IndiceDestinazione"
            Col10.HeaderText = "IndiceDestinazione"
            Col10.Name = "IndiceDestinazione"

            Dim DgvTxtCol7 As DataGridViewTextBoxColumn
            DgvTxtCol7 = New DataGridViewTextBoxColumn
            DgvTxtCol7.DataPropertyName = "Cadenza"
            DgvTxtCol7.HeaderText = "Cadenza"
            DgvTxtCol7.Name = "Cadenza"

            GrigliaProgrammazioni.Columns.Insert(0, DgvTxtCol)
            GrigliaProgrammazioni.Columns.Insert(1, DgvTxtCol2)
            GrigliaProgrammazioni.Columns.Insert(2, DgvTxtCol3)
            GrigliaProgrammazioni.Columns.Insert(3, DgvTxtCol4)
            GrigliaProgrammazioni.Columns.Insert(4, Col6)
            GrigliaProgrammazioni.Columns.Insert(5, Col7)
            GrigliaProgrammazioni.Columns.Insert(6, DgvTxtCol5)
            GrigliaProgrammazioni.Columns.Insert(7, DgvTxtCol6)
            GrigliaProgrammazioni.Columns.Insert(8, DgvTxtCol11)
            GrigliaProgrammazioni.Columns.Insert(9, DgvTxtCol12)
            GrigliaProgrammazioni.Columns.Insert(10, DgvTxtCol13)
            GrigliaProgrammazioni.Columns.Insert(11, DgvTxtCol14)
            GrigliaProgrammazioni.Columns.Insert(12, DgvTxtCol8)
            GrigliaProgrammazioni.Columns.Insert(13, Col5)
            GrigliaProgrammazioni.Columns.Insert(14, Col8)
            GrigliaProgrammazioni.Columns.Insert(15, Col9)
            GrigliaProgrammazioni.Columns.Insert(16, Col10)
            GrigliaProgrammazioni.Columns.Insert(17, DgvTxtCol7)

            GrigliaProgrammazioni.DataSource = SQLDS.Tables("TabellaProgrammazioneInterventi").DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            GrigliaProgrammazioni.Visible = True
            Exit Sub
        End Try
        ' Key and destination-detail columns are hidden but still hold values for the Click
        ' handler. Only code, name, c/o, description, month and the delete image (columns 2, 3,
        ' 12, 13, 14 and 15) stay visible.
        GrigliaProgrammazioni.Columns(0).Visible = False
        GrigliaProgrammazioni.Columns(1).Visible = False
        GrigliaProgrammazioni.Columns(4).Visible = False
        GrigliaProgrammazioni.Columns(5).Visible = False
        GrigliaProgrammazioni.Columns(6).Visible = False
        GrigliaProgrammazioni.Columns(7).Visible = False
        GrigliaProgrammazioni.Columns(8).Visible = False
        GrigliaProgrammazioni.Columns(9).Visible = False
        GrigliaProgrammazioni.Columns(10).Visible = False
        GrigliaProgrammazioni.Columns(11).Visible = False
        GrigliaProgrammazioni.Columns(16).Visible = False
        GrigliaProgrammazioni.Columns(17).Visible = False

        ' Turning off header sorting keeps the rows in descending Indice order.
        For k = 0 To GrigliaProgrammazioni.ColumnCount - 1
            GrigliaProgrammazioni.Columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next k

        GrigliaProgrammazioni.Visible = True
        ' Clearing the selection after the refresh stops a row from being copied into the fields
        ' on its own.
        GrigliaProgrammazioni.ClearSelection()

    End Sub
    ''' <summary>
    ''' Deletes the schedule row shown in the fields after a confirmation. It does nothing when no
    ''' row is loaded, that is when Val(IndiceProgrammazione) is 0. The rows in
    ''' TabellaInterventiProgrammati whose IndiceAssociatoProgrammazione equals the same index are
    ''' removed too; then the deletion is logged, the grid is reloaded and the fields are cleared.
    ''' </summary>
    Sub CancellaProgrammazione()
        Dim MyCommand As New OleDb.OleDbCommand

        If Val(IndiceProgrammazione.Text) = 0 Then
            MsgBox("Attenzione selezionare la programmazione da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione cancellare la programmazione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Comando = "DELETE from TabellaProgrammazioneInterventi where indice = " & Val(IndiceProgrammazione.Text)
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyCommand.ExecuteNonQuery()
        MyCommand.Dispose()

        ' The index is read again from IndiceProgrammazione, which is still filled here, because
        ' PulisciCampi runs only at the end of the method.
        g_Comando = "DELETE from TabellaInterventiProgrammati where IndiceAssociatoProgrammazione = " & Val(IndiceProgrammazione.Text)
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyCommand.ExecuteNonQuery()
        MyCommand.Dispose()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Cancellazione programmazione interventi (Cod. Anagrafica: " & CodiceAnagrafica.Text & ")", False)
        End If

        ' ModificheApportate is set so the interventions form refreshes after this form closes.
        AggiornaGrigliaProgrammazioni() : PulisciCampi() : ModificheApportate = True
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit fields by column position, reading FormattedValue,
    ''' that is, the text the cell displays. Cell 12 (c/o) is not copied, since SalvaProgrammazione
    ''' rebuilds it from the destination fields.
    ''' </summary>
    Private Sub GrigliaProgrammazioni_Click(sender As Object, e As System.EventArgs) Handles GrigliaProgrammazioni.Click
        On Error Resume Next

        ' Rows can be selected while ColumnCount is still 0 during a rebuild, so the column test
        ' stops reads from cells that are not there yet.
        If GrigliaProgrammazioni.SelectedRows.Count = 0 Or GrigliaProgrammazioni.ColumnCount <= 1 Then : Exit Sub : End If
        If NoGrigliaClick = True Then : GrigliaProgrammazioni.ClearSelection() : Exit Sub : End If


        IndiceProgrammazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(0).FormattedValue()
        IndiceAnagrafica.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(1).FormattedValue()
        CodiceAnagrafica.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(2).FormattedValue()
        RagioneSociale.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(3).FormattedValue()
        RagioneSocialeDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(4).FormattedValue()
        IndirizzoDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(5).FormattedValue()
        CapDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(6).FormattedValue()
        ComuneDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(7).FormattedValue()
        ProvinciaDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(8).FormattedValue()
        StatoDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(9).FormattedValue()
        TelefonoDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(10).FormattedValue()
        ZonaDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(11).FormattedValue()
        DescrizioneInterventoProgrammato.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(13).FormattedValue()
        Mese.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(14).FormattedValue()
        IndiceDestinazione.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(16).FormattedValue()
        Cadenza.Text = GrigliaProgrammazioni.Rows(GrigliaProgrammazioni.CurrentRow.Index).Cells(17).FormattedValue()

        NoGrigliaClick = False

        ' CurrentCellAddress.X is the column index. Column 15 is the delete image, so the row that
        ' was just copied into the fields is then deleted through CancellaProgrammazione.
        Dim Cella As Point = GrigliaProgrammazioni.CurrentCellAddress
        If Cella.X = 15 Then
            ' The flag is raised after the delete, so the next Click caused by the grid refresh
            ' ends without loading a row.
            CancellaProgrammazione() : NoGrigliaClick = True
        End If

        ' The destination name has just been filled from the grid, so this reload rebuilds the
        ' lists without switching to the Predefinita destination.
        CaricaComboRagioneSocialeDestinazione()

        On Error GoTo 0
    End Sub

    Private Sub GrigliaProgrammazioni_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaProgrammazioni.CellMouseLeave
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub GrigliaProgrammazioni_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaProgrammazioni.CellMouseMove
        ' The hand cursor marks column 15 as clickable, matching the delete check in
        ' GrigliaProgrammazioni_Click.
        If e.ColumnIndex = 15 Then
            Me.Cursor = System.Windows.Forms.Cursors.Hand
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub GrigliaProgrammazioni_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GrigliaProgrammazioni.MouseDown
        ' Any real mouse press re-enables row loading after a delete has blocked it.
        NoGrigliaClick = False
    End Sub

    Private Sub GrigliaProgrammazioni_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles GrigliaProgrammazioni.KeyPress
        Dim Tasto As Short
        ' --- Codice ASCII dei tasti premuti ----
        '
        ' 27 - Escape
        ' --------------------------------------
        Tasto = Asc(e.KeyChar)
        ' Escape clears the fields and the selection and returns the form to new-record state.
        If Tasto = 27 Then                 ' Se premo Escape 
            PulisciCampi()
        End If

    End Sub

    Private Sub GrigliaProgrammazioni_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles GrigliaProgrammazioni.SelectionChanged
        ' Every selection change, including one made with the arrow keys, goes through the Click
        ' handler. The arguments passed are ignored, and an empty selection clears the fields.
        If GrigliaProgrammazioni.SelectedRows.Count > 0 Then
            GrigliaProgrammazioni_Click("", AcceptButton)
        Else
            PulisciCampi()
        End If

    End Sub
    Private Sub GrigliaProgrammazioni_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GrigliaProgrammazioni.KeyDown

        ' Evita l'uso del tasto "Invio"
        If e.KeyCode = Keys.Enter Then
            ' Suppressing Enter keeps the grid from moving to the next row, which would change the
            ' selection and load a different row.
            e.SuppressKeyPress = True
        End If

        If e.KeyCode = Keys.Delete Then
            ' Delete removes the schedule currently loaded in the fields, after the confirmation
            ' in CancellaProgrammazione.
            CancellaProgrammazione()
        End If

    End Sub
    Private Sub IndiceProgrammazione_TextChanged(sender As Object, e As System.EventArgs) Handles IndiceProgrammazione.TextChanged
        ' An empty or zero index gives "Crea", which matches the insert path of
        ' SalvaProgrammazione; any loaded index gives "Modifica".
        If Val(IndiceProgrammazione.Text) = 0 Then
            SalvaProgrammazione.Text = "Crea"
        Else
            SalvaProgrammazione.Text = "Modifica"
        End If

    End Sub

    Private Sub CopiaDatiFiscali_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CopiaDatiFiscali.LinkClicked
        ' Only the name, address, postal code, town and province are copied. Country, phone, zone
        ' and IndiceDestinazione keep their current values.
        RagioneSocialeDestinazione.Text = RagioneSociale.Text
        IndirizzoDestinazione.Text = Indirizzo.Text
        CapDestinazione.Text = Cap.Text
        ComuneDestinazione.Text = Comune.Text
        ProvinciaDestinazione.Text = Provincia.Text
    End Sub

    Private Sub NuovaProgrammazione_Click(sender As System.Object, e As EventArgs) Handles NuovaProgrammazione.Click
        ' Clears the fields and puts the cursor in the name box so a new schedule can be started.
        PulisciCampi() : RagioneSociale.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when another row already has the same customer code, IndiceDestinazione, Mese
    ''' and description. Only the first match is read. When editing Indice 15, a match with Indice
    ''' 15 is the row itself and gives False, while a match with 12 gives True. When creating, the
    ''' index is 0, so any match gives True.
    ''' </summary>
    Function ProgrammazioneEsistente() As Boolean
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDr As OleDb.OleDbDataReader
        ProgrammazioneEsistente = False
        ' IndiceDestinazione is written into the SQL as a number, so the three parameters below
        ' line up with the three "?" in the order code, month, description.
        g_Comando = "Select * from TabellaProgrammazioneInterventi where CodiceAnagrafica = ? and IndiceDestinazione = " & Val(IndiceDestinazione.Text) & " and Mese = ? and DescrizioneInterventoProgrammato = ?"
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyCommand.Parameters.AddWithValue("@CodiceAnagrafica", CodiceAnagrafica.Text)
        MyCommand.Parameters.AddWithValue("@Mese", Mese.Text)
        MyCommand.Parameters.AddWithValue("@DescrizioneInterventoProgrammato", DescrizioneInterventoProgrammato.Text)
        MyDr = MyCommand.ExecuteReader
        If MyDr.HasRows = True Then
            MyDr.Read()
            If MyDr.Item("Indice") <> Val(IndiceProgrammazione.Text) Then
                ProgrammazioneEsistente = True
            End If
        End If
        MyDr.Close()
        MyDr = Nothing
    End Function

    ''' <summary>
    ''' Adds the 14 positional parameters in exactly the order of the "?" placeholders in both the
    ''' UPDATE and the INSERT text of SalvaProgrammazione; any change to either statement must keep
    ''' this order.
    ''' </summary>
    Private Sub AggiungiParametriProgrammazione(ByVal Comando As OleDb.OleDbCommand)
        Comando.Parameters.AddWithValue("@CodiceAnagrafica", CodiceAnagrafica.Text)
        Comando.Parameters.AddWithValue("@RagioneSociale", RagioneSociale.Text)
        Comando.Parameters.AddWithValue("@RagioneSocialeDestinazione", RagioneSocialeDestinazione.Text)
        Comando.Parameters.AddWithValue("@IndirizzoDestinazione", IndirizzoDestinazione.Text)
        Comando.Parameters.AddWithValue("@CapDestinazione", CapDestinazione.Text)
        Comando.Parameters.AddWithValue("@ComuneDestinazione", ComuneDestinazione.Text)
        Comando.Parameters.AddWithValue("@ProvinciaDestinazione", ProvinciaDestinazione.Text)
        Comando.Parameters.AddWithValue("@StatoDestinazione", StatoDestinazione.Text)
        Comando.Parameters.AddWithValue("@TelefonoDestinazione", TelefonoDestinazione.Text)
        Comando.Parameters.AddWithValue("@ZonaDestinazione", ZonaDestinazione.Text)
        Comando.Parameters.AddWithValue("@Mese", Mese.Text)
        Comando.Parameters.AddWithValue("@DescrizioneInterventoProgrammato", DescrizioneInterventoProgrammato.Text)
        ' The c/o text joins the destination fields as name, " - ", address, two spaces, postal
        ' code, town and the province in brackets; fields A, B, C, D and E give "A - B  C D (E)".
        Comando.Parameters.AddWithValue("@DescrizioneDestinazione", RagioneSocialeDestinazione.Text & " - " & IndirizzoDestinazione.Text & "  " & CapDestinazione.Text & " " & ComuneDestinazione.Text & " (" & ProvinciaDestinazione.Text & ")")
        Comando.Parameters.AddWithValue("@Cadenza", Cadenza.Text)
    End Sub

    ''' <summary>
    ''' Saves the fields as a schedule. It checks first that a customer is loaded, that a month is
    ''' chosen and that no other row already has the same code, destination, month and description.
    ''' An existing IndiceProgrammazione leads, after confirmation, to an UPDATE of that row;
    ''' otherwise a new row is inserted. The SQL text is chosen first and the parameters are added
    ''' afterwards, so both statements share AggiungiParametriProgrammazione.
    ''' </summary>
    Private Sub SalvaProgrammazione_Click(sender As Object, e As System.EventArgs) Handles SalvaProgrammazione.Click
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyDr As OleDb.OleDbDataReader

        If Val(IndiceAnagrafica.Text) = 0 Then : MsgBox("Attenzione, selezionare il cliente.", MsgBoxStyle.Critical) : Exit Sub : End If
        If Mese.Text = "" Then : MsgBox("Attenzione, selezionare il mese di cadenza intervento.", MsgBoxStyle.Critical) : Exit Sub : End If

        If ProgrammazioneEsistente() = True Then : MsgBox("Attenzione, la programmazione è già presente.", MsgBoxStyle.Critical) : Exit Sub : End If

        ' An empty IndiceProgrammazione becomes 0, so unless some row has Indice 0 the lookup
        ' returns nothing and the insert path is taken.
        g_Comando = "Select Indice FROM TabellaProgrammazioneInterventi where indice = " & Val(IndiceProgrammazione.Text) & " "
        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        MyDr = MyCommand.ExecuteReader
        If MyDr.HasRows = True Then
            ' Answering No closes the reader and leaves the fields as they are, so the user can
            ' still change them.
            If MsgBox("Attenzione modificare la programmazione selezionata?", vbQuestion + vbYesNo) = vbNo Then
                MyDr.Close()
                Exit Sub
            Else
                g_Comando = "UPDATE TabellaProgrammazioneInterventi SET "

                ' IndiceAnagrafica and IndiceDestinazione are written into the SQL as numbers from
                ' Val, which is why the statement has 14 placeholders for 16 columns.
                g_Comando = g_Comando & "IndiceAnagrafica = " & Val(IndiceAnagrafica.Text) & ", "
                g_Comando = g_Comando & "CodiceAnagrafica = ?, "
                g_Comando = g_Comando & "RagioneSociale = ?, "
                g_Comando = g_Comando & "RagioneSocialeDestinazione = ?, "
                g_Comando = g_Comando & "IndirizzoDestinazione = ?, "
                g_Comando = g_Comando & "CapDestinazione = ?, "
                g_Comando = g_Comando & "ComuneDestinazione = ?, "
                g_Comando = g_Comando & "ProvinciaDestinazione = ?, "
                g_Comando = g_Comando & "StatoDestinazione = ?, "
                g_Comando = g_Comando & "TelefonoDestinazione = ?, "
                g_Comando = g_Comando & "ZonaDestinazione = ?, "
                g_Comando = g_Comando & "Mese = ?, "
                g_Comando = g_Comando & "DescrizioneInterventoProgrammato = ?, "
                g_Comando = g_Comando & "DescrizioneDestinazione = ?, "
                g_Comando = g_Comando & "IndiceDestinazione = " & Val(IndiceDestinazione.Text) & ", "
                g_Comando = g_Comando & "Cadenza = ? "

                g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceProgrammazione.Text) & " "

                If g_DisabilitaLogOperazioni = False Then
                    ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Modifica programmazione interventi (Cod. Anagrafica: " & CodiceAnagrafica.Text & ")", False)
                End If

            End If
        Else
            ' The column list has to match the VALUES below: IndiceAnagrafica as a literal, then
            ' 13 placeholders, IndiceDestinazione as a literal and a last placeholder for Cadenza.
            g_Comando = "INSERT INTO TabellaProgrammazioneInterventi (IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, RagioneSocialeDestinazione, IndirizzoDestinazione, CapDestinazione, ComuneDestinazione, ProvinciaDestinazione, StatoDestinazione, TelefonoDestinazione, ZonaDestinazione, Mese, DescrizioneInterventoProgrammato, DescrizioneDestinazione, IndiceDestinazione, Cadenza) "
            g_Comando = g_Comando & "VALUES ("

            g_Comando = g_Comando & "" & Val(IndiceAnagrafica.Text) & ", "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "

            g_Comando = g_Comando & "?, "

            g_Comando = g_Comando & "" & Val(IndiceDestinazione.Text) & ", "
            g_Comando = g_Comando & "? "

            g_Comando = g_Comando & ")"

            If g_DisabilitaLogOperazioni = False Then
                ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Creazione programmazione interventi (Cod. Anagrafica: " & CodiceAnagrafica.Text & ")", False)
            End If

        End If
        ' The lookup reader is closed before the write runs on the same connection.
        MyDr.Close()
        MyDr = Nothing

        MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
        AggiungiParametriProgrammazione(MyCommand)
        MyCommand.ExecuteNonQuery()
        MyCommand.Dispose()

        AggiornaGrigliaProgrammazioni()
        ' The fields are cleared after the reload, and the change flag tells the interventions
        ' form to refresh when this form closes.
        PulisciCampi() : ModificheApportate = True

        CodiceAnagrafica.Focus()


    End Sub

    ''' <summary>
    ''' Deletes every schedule currently in the grid, and its linked TabellaInterventiProgrammati
    ''' rows, after two confirmations. The grid query has no filter, so this covers every row loaded
    ''' at the last refresh. Each Indice is read from the displayed text of cell 0.
    ''' </summary>
    Private Sub CancellaTuttiLeProgrammazioniDegliInterventi_Click(sender As Object, e As EventArgs) Handles CancellaTuttiLeProgrammazioniDegliInterventi.Click
        Dim MyCommand As New OleDb.OleDbCommand
        Dim MyCommand2 As New OleDb.OleDbCommand

        ' Cancel on the first prompt or No on the second ends the method without deleting
        ' anything.
        If MsgBox("Attenzione, questa operazione cancellerà tutte le programmazioni visualizzate.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = vbCancel Then
            Exit Sub
        Else
            If MsgBox("Procedere con la cancellazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim Indice As Integer
        Dim StringaCancella As String = ""
        For Indice = 0 To GrigliaProgrammazioni.RowCount - 1
            ' Val turns the displayed index into a number, so a cell showing "27" gives 27.
            g_Comando = "DELETE from TabellaProgrammazioneInterventi where indice = " & Val(GrigliaProgrammazioni.Rows(Indice).Cells(0).FormattedValue)
            MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()

            g_Comando = "DELETE from TabellaInterventiProgrammati where IndiceAssociatoProgrammazione = " & Val(GrigliaProgrammazioni.Rows(Indice).Cells(0).FormattedValue)
            MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()

            ' In cloud mode the TabellaInterventiProgrammati DELETE is also appended to
            ' StringaCancella, with ";" after each statement, for one batch after the loop.
            If g_ArchivioinCloud = True Then
                StringaCancella = StringaCancella & g_Comando & ";"
            Else
                MyCommand.CommandText = g_Comando : MyCommand.Connection = ConnessioneDB
                MyCommand.ExecuteNonQuery()
                MyCommand.Dispose()
            End If
        Next Indice

        If g_ArchivioinCloud = True Then
            ' The collected statements pass through TraduciQueryPerSQL and are then run as a
            ' single command.
            StringaCancella = TraduciQueryPerSQL(StringaCancella)
            MyCommand2.CommandText = StringaCancella : MyCommand2.Connection = ConnessioneDB
            MyCommand2.ExecuteNonQuery()
            MyCommand2.Dispose()
        End If


        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Cancellazione programmazioni interventi", False)
        End If

        ' The grid is reloaded last, so it shows what remains after the deletes, and the change
        ' flag is set for the close handler.
        AggiornaGrigliaProgrammazioni() : PulisciCampi() : ModificheApportate = True
        ' F_MsgBox opens with Show, which does not wait for it to close.
        F_MsgBox.Show()

    End Sub

End Class
