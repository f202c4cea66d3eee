' Partial form class that loads, shows and clears the card of one company vehicle, along with its
' maintenance, insurance and road-tax grids. Load styles the four grids, clears the fields, drops
' one tab page and fills the type and description lists. If a vehicle index was preset in a
' global, Load then loads that vehicle through CaricaDatiAutomezzo. CaricaDatiAutomezzo reads one
' row by code, index or plate into the controls, then refreshes the three grids and the attachment
' label. The Modificato flag is cleared after each full load, and closing asks VerificaModificato
' whether unsaved edits may be dropped.
Partial Public Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the caller may go on (changes saved or discarded), and False to keep the
    ''' form as it is.
    ''' </summary>
    Public Function VerificaModificato() As Boolean
        '-----------------------------------------------------------------------
        ' VERIFICA SE SONO STATI APPORTATI CAMBIAMENTI AI DATI DELL'AUTOMEZZO
        '-----------------------------------------------------------------------
        Select Case MsgBox("Salvare le modifiche apportate?", vbAbortRetryIgnore + vbQuestion + vbOKCancel)
            Case vbYes
                ' The flag is raised only around the save call and lowered right after it, so it
                ' affects only this save.
                NoMSGConfermaOperazione = True
                Salva_Click("", AcceptButton)
                NoMSGConfermaOperazione = False
                ' The save outcome is read from RegistrazioneCompletata after the call, so a
                ' failed save keeps the form open.
                If RegistrazioneCompletata = True Then
                    VerificaModificato = True
                Else
                    VerificaModificato = False
                End If
            Case vbNo
                VerificaModificato = True
            ' Cancel assigns nothing, so the function returns its default False and the caller
            ' stops.
            Case vbCancel
        End Select
    End Function
    ''' <summary>
    ''' Puts the whole card back to the state of a new vehicle, including the maintenance, insurance
    ''' and road-tax entry fields.
    ''' </summary>
    Public Sub PulisciCampi()
        Indice.Text = ""
        Attivo.Checked = True
        Codice.Text = ""
        Descrizione.Text = ""
        Targa.Text = ""
        Tipologia.Text = ""
        NumeroTelaio.Text = ""
        Note.Text = ""
        DataImmatricolazione.Text = ""
        AnnoDiRiferimento.Text = ""

        LabelKmOre.Text = "Km"

        ' Each due date is reset to day 01 of the current month and year; its enable box is
        ' unchecked below.
        ScadenzaAssicurazione.Value = DateValue("01/" & Now().Month & "/" & Now.Year)
        ScadenzaBollo.Value = DateValue("01/" & Now.Month & "/" & Now.Year)
        ScadenzaRevisione.Value = DateValue("01/" & Now.Month & "/" & Now.Year)

        AbilitaScadenzaAssicurazione.Checked = False
        AbilitaScadenzaBollo.Checked = False
        AbilitaScadenzaRevisione.Checked = False

        PulisciCampiManutenzioni()
        PulisciCampiAssicurazione()
        PulisciCampiBollo()

        ' Leaves the summary grid with a single row.
        GrigliaRiepilogo.RowCount = 1

        AggiornaLabelAllegati()

    End Sub
    ''' <summary>
    ''' Empties only the maintenance entry fields and deselects the maintenance grid, leaving the
    ''' vehicle data as it is.
    ''' </summary>
    Public Sub PulisciCampiManutenzioni()

        IndiceManutenzione.Text = ""
        TipoManutenzione.Text = ""
        Data.Text = ""
        DescrizioneManutenzione.Text = "" : Autofficina.Text = ""
        DocumentoDiRiferimento.Text = ""
        Km.Text = ""
        Litri.Text = ""
        Imponibile.Text = ""

        Griglia.ClearSelection()

    End Sub

    ''' <summary>
    ''' Errors are suppressed here, so a failure while asking or saving does not stop the close.
    ''' </summary>
    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        On Error Resume Next
        If Modificato = True Then
            ' False comes from Cancel or from a save that did not complete; the form then stays
            ' open.
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If
        Me.Close()
        On Error GoTo 0
    End Sub
    Private Sub FiltraPerAnnoDiRiferimento_Click(sender As Object, e As EventArgs) Handles FiltraPerAnnoDiRiferimento.Click
        ' Years outside 1990–2050 are cleared before the three grids are refreshed; e.g. "1985" or
        ' non-numeric text (Val gives 0) becomes empty.
        If Val(AnnoDiRiferimento.Text) < 1990 Or Val(AnnoDiRiferimento.Text) > 2050 Then AnnoDiRiferimento.Text = ""
        AggiornaGriglia()
        AggiornaGrigliaAssicurazione()
        AggiornaGrigliaBollo()
    End Sub
    ''' <summary>
    ''' Clears the year and refreshes the same three grids as the filter button.
    ''' </summary>
    Private Sub PulisciAnnoDiRiferimento_Click(sender As Object, e As EventArgs) Handles PulisciAnnoDiRiferimento.Click
        AnnoDiRiferimento.Text = ""
        AggiornaGriglia()
        AggiornaGrigliaAssicurazione()
        AggiornaGrigliaBollo()
    End Sub
    Private Sub AnnoDiRiferimento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles AnnoDiRiferimento.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Swallows Enter (character 13), so pressing it in this box has no effect.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
    Private Sub AnnoDiRiferimento_LostFocus(sender As Object, e As EventArgs) Handles AnnoDiRiferimento.LostFocus
        ' Normalises the text to its leading number, e.g. "12ab" becomes "12", which the range
        ' check below then clears; empty text becomes "0" and is cleared too.
        AnnoDiRiferimento.Text = Val(AnnoDiRiferimento.Text)
        If Val(AnnoDiRiferimento.Text) < 1990 Or Val(AnnoDiRiferimento.Text) > 2050 Then AnnoDiRiferimento.Text = ""
    End Sub
    Private Sub AnnoDiRiferimento_TextChanged(sender As Object, e As EventArgs) Handles AnnoDiRiferimento.TextChanged
        ' Out-of-range text shows a white background; a year in 1990–2050 takes the background
        ' colour of Descrizione.
        If Val(AnnoDiRiferimento.Text) < 1990 Or Val(AnnoDiRiferimento.Text) > 2050 Then
            AnnoDiRiferimento.BackColor = Color.White
        Else
            AnnoDiRiferimento.BackColor = Descrizione.BackColor
        End If
    End Sub
    Private Sub F_SchedaAutomezzo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Disposes the form as it closes; any error during disposal is ignored.
        Me.Dispose()
        On Error GoTo 0
    End Sub
    Private Sub F_SchedaAutomezzo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Scheda Automezzo"
        ' Adds the company name to the title: the database file name for Access, the local
        ' database name for local SQL Server, and nothing for the remote case.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case "SQLServerRemoto"
        End Select

        Dim Tip As New ToolTip()
        Tip.SetToolTip(InfoAnnoDiRiferimento, "Inserire l'anno di riferimento e cliccare su ""Filtra"" " & vbCrLf & "per visualizzare solo i movimenti relativi all'anno scelto ...")
        Tip.SetToolTip(PulisciAnnoDiRiferimento, "Reset anno di riferimento")

        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        GrigliaAssicurazione.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaAssicurazione.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaAssicurazione.DefaultCellStyle.ForeColor = Color.Black

        GrigliaBollo.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaBollo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaBollo.DefaultCellStyle.ForeColor = Color.Black

        GrigliaRiepilogo.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        GrigliaRiepilogo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaRiepilogo.DefaultCellStyle.ForeColor = Color.Black

        PulisciCampi()
        ' Removes the third tab page (index 2); pages after it shift down one position.
        TabControl1.TabPages.RemoveAt(2)

        CaricaTipologie()
        CaricaDescrizione()

        ' A nonzero global index opens the form on that vehicle. The global is reset to 0 so the
        ' next opening starts empty.
        If g_IndiceAutomezzoAziendale <> 0 Then
            PulisciCampi()
            Indice.Text = g_IndiceAutomezzoAziendale
            CaricaDatiAutomezzo("Indice")
            g_IndiceAutomezzoAziendale = 0
        End If

        ' The grids are refreshed here as well, so they are filled even when no vehicle was
        ' preselected.
        AggiornaGriglia()
        AggiornaGrigliaAssicurazione()
        AggiornaGrigliaBollo()

        ' Reset last, so that filling the fields during load is not taken as an unsaved user edit.
        Modificato = False

    End Sub
    ''' <summary>
    ''' Fills the type combo with an empty first entry followed by each distinct non-empty type,
    ''' sorted. Errors are suppressed for the whole routine.
    ''' </summary>
    Public Sub CaricaTipologie()
        On Error Resume Next
        Dim Comm As New OleDb.OleDbCommand
        Dim Data1 As OleDb.OleDbDataReader

        Tipologia.Text = ""
        Tipologia.Items.Clear()
        Tipologia.Items.Add("")

        g_Comando = "Select Tipologia FROM TabellaAutomezziAziendali WHERE Tipologia <> '' group by Tipologia order by Tipologia "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Data1 = Comm.ExecuteReader()
        If Data1 IsNot Nothing AndAlso Data1.HasRows Then
            While Data1.Read()
                Tipologia.Items.Add(Data1.Item("Tipologia"))
            End While
        End If
        Data1.Close()

        On Error GoTo 0
    End Sub
    Public Sub CaricaDescrizione()
        Dim Comm As New OleDb.OleDbCommand
        Dim Data1 As OleDb.OleDbDataReader
        Dim Selezionato As String

        ' The typed text is saved and put back after the items are cleared, so the entry shown is
        ' kept.
        Selezionato = Descrizione.Text
        Descrizione.Text = "" : Descrizione.Items.Clear() : Descrizione.Text = Selezionato

        Selezionato = Indice.Text
        Indice.Text = "" : Indice.Items.Clear() : Indice.Text = Selezionato

        Me.Cursor = Cursors.WaitCursor

        ' Both lists are filled from the same rows in the same order (by description), so item n
        ' of Indice matches item n of Descrizione.
        g_Comando = " select Indice, Descrizione from TabellaAutomezziAziendali where Indice > 0 ORDER by Descrizione "
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Data1 = Comm.ExecuteReader()
        If Data1.HasRows Then
            While Data1.Read()
                Indice.Items.Add(Data1.Item("Indice"))
                Descrizione.Items.Add(Data1.Item("Descrizione"))
            End While
        End If
        Data1.Close()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Tramite chooses the lookup key: "Codice", "Targa", or the index for "Indice" and any other
    ''' value. Only the first matching row is read.
    ''' </summary>
    Public Sub CaricaDatiAutomezzo(Tramite As String)

        Dim Comm As New OleDb.OleDbCommand
        Dim Data1 As OleDb.OleDbDataReader
        Select Case Tramite
            Case "Codice"
                g_Comando = " select * from TabellaAutomezziAziendali where Codice = '" & ConvertiInStringa(Codice.Text) & "' "
            Case "Indice"
                g_Comando = " select * from TabellaAutomezziAziendali where Indice = " & Val(Indice.Text) & " "
            Case "Targa"
                g_Comando = " select * from TabellaAutomezziAziendali where Targa = '" & Trim(ConvertiInStringa(Targa.Text)) & "' "
            Case Else
                g_Comando = " select * from TabellaAutomezziAziendali where Indice = " & Val(Indice.Text) & " "
        End Select

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB

        Data1 = Comm.ExecuteReader()
        If Data1.HasRows Then
            Data1.Read()

            Attivo.Checked = Converti10(Data1.Item("Attivo"))

            ' The field used as the key is not overwritten. The index is copied from the row only
            ' when the lookup was by code or plate.
            If Tramite = "Codice" Or Tramite = "Targa" Then Indice.Text = Data1.Item("Indice")

            If Tramite <> "Codice" Then Codice.Text = Data1.Item("Codice")
            Tipologia.Text = Data1.Item("Tipologia")
            Descrizione.Text = Data1.Item("Descrizione")
            If Tramite <> "Targa" Then Targa.Text = Data1.Item("Targa")

            NumeroTelaio.Text = Data1.Item("NumeroTelaio")
            Note.Text = Data1.Item("Note")

            ' A NULL registration date leaves the text empty.
            If IsDBNull(Data1.Item("DataImmatricolazione")) = False Then DataImmatricolazione.Text = Data1.Item("DataImmatricolazione") Else DataImmatricolazione.Text = ""

            If IsDBNull(Data1.Item("AbilitaScadenzaAssicurazione")) = False Then AbilitaScadenzaAssicurazione.Checked = Converti10(Data1.Item("AbilitaScadenzaAssicurazione")) Else AbilitaScadenzaAssicurazione.Checked = False
            If IsDBNull(Data1.Item("AbilitaScadenzaBollo")) = False Then AbilitaScadenzaBollo.Checked = Converti10(Data1.Item("AbilitaScadenzaBollo")) Else AbilitaScadenzaBollo.Checked = False
            If IsDBNull(Data1.Item("AbilitaScadenzaRevisione")) = False Then AbilitaScadenzaRevisione.Checked = Converti10(Data1.Item("AbilitaScadenzaRevisione")) Else AbilitaScadenzaRevisione.Checked = False

            ' An enabled due date stored as NULL gets day 01 of the current month and has its
            ' enable box cleared, so the saved flag and date cannot disagree.
            If AbilitaScadenzaAssicurazione.Checked = True Then
                If IsDBNull(Data1.Item("ScadenzaAssicurazione")) = False Then
                    ScadenzaAssicurazione.Value = Data1.Item("ScadenzaAssicurazione")
                Else
                    ScadenzaAssicurazione.Value = DateValue("01/" & Now.Month & "/" & Now.Year)
                    AbilitaScadenzaAssicurazione.Checked = False
                End If
            End If

            If AbilitaScadenzaBollo.Checked = True Then
                If IsDBNull(Data1.Item("ScadenzaBollo")) = False Then
                    ScadenzaBollo.Value = Data1.Item("ScadenzaBollo")
                Else
                    ScadenzaBollo.Value = DateValue("01/" & Now.Month & "/" & Now.Year)
                    AbilitaScadenzaBollo.Checked = False
                End If
            End If

            If AbilitaScadenzaRevisione.Checked = True Then
                If IsDBNull(Data1.Item("ScadenzaRevisione")) = False Then
                    ScadenzaRevisione.Value = Data1.Item("ScadenzaRevisione")
                Else
                    ScadenzaRevisione.Value = DateValue("01/" & Now.Month & "/" & Now.Year)
                    AbilitaScadenzaRevisione.Checked = False
                End If
            End If

        End If
        ' When no row matched, the fields keep their earlier values, but the steps below still
        ' run.
        Data1.Close()

        If Val(Indice.Text) > 0 Then
            ' The Km/hours label text is read per vehicle, e.g. index 7 uses key
            ' "F_SchedaAutomezzo_LabelKmOre_7". An empty value falls back to "Km".
            LabelKmOre.Text = LeggiVarString("F_SchedaAutomezzo_LabelKmOre_" & Val(Indice.Text))
            If LabelKmOre.Text = "" Then LabelKmOre.Text = "Km"
        End If

        AggiornaGriglia()
        AggiornaGrigliaAssicurazione()
        AggiornaGrigliaBollo()
        AggiornaLabelAllegati()

        CalcolaDataUltimaRevisione()

        ' Cleared after all refreshes, so a fresh load counts as unmodified.
        Modificato = False

    End Sub
    Private Sub DataImmatricolazione_DoubleClick(sender As Object, e As EventArgs) Handles DataImmatricolazione.DoubleClick
        On Error Resume Next
        ' Passes the current text to the calendar dialog through the global and reads it back
        ' after the modal dialog closes. An empty result leaves the field unchanged.
        g_DataSelezionata = DataImmatricolazione.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            DataImmatricolazione.Text = g_DataSelezionata
        End If
        On Error GoTo 0
    End Sub
    Private Sub DataImmatricolazione_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataImmatricolazione.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' Enter moves focus to the plate field and is swallowed so it has no other effect.
        If KeyAscii = 13 Then Targa.Focus()
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub
End Class
