' Filters a grid of rows to be fulfilled by a date range and a customer record, then writes the
' quantities typed into that grid back to the database and to the source documents. The month and
' year combos fill the Dal and Al text boxes, and most filter changes end in a call to Aggiorna.
' The customer lookup uses two combos filled in the same loop, so the item at position i in
' IndiceAnagrafica is the Indice of the name at position i in RagioneSociale. Evadi updates
' TotaleEvasi for each marked grid row, then reopens each source document in F_Documenti, sets
' column 19 on it and saves it. CreaDocumento_Click runs Evadi first and then builds a new
' document from the same marked rows.
Partial Public Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets Dal and Al to the first and last day of the chosen month, as dd/mm followed by the Anno
    ''' text. For example, Aprile gives "01/04/" and "30/04/", each with the year appended.
    ''' </summary>
    Private Sub Mese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mese.SelectedIndexChanged
        ' With no year, no range is set and no refresh happens.
        If Anno.Text = "" Then Exit Sub

        Select Case Mese.Text
            Case "Gennaio"
                Dal.Text = "01/01/" & Anno.Text
                Al.Text = "31/01/" & Anno.Text
            Case "Febbraio"
                Dal.Text = "01/02/" & Anno.Text
                ' Only February gets its last day from GiorniMese, because that day depends on the
                ' year. Every other month uses a fixed day.
                Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text
            Case "Marzo"
                Dal.Text = "01/03/" & Anno.Text
                Al.Text = "31/03/" & Anno.Text
            Case "Aprile"
                Dal.Text = "01/04/" & Anno.Text
                Al.Text = "30/04/" & Anno.Text
            Case "Maggio"
                Dal.Text = "01/05/" & Anno.Text
                Al.Text = "31/05/" & Anno.Text
            Case "Giugno"
                Dal.Text = "01/06/" & Anno.Text
                Al.Text = "30/06/" & Anno.Text
            Case "Luglio"
                Dal.Text = "01/07/" & Anno.Text
                Al.Text = "31/07/" & Anno.Text
            Case "Agosto"
                Dal.Text = "01/08/" & Anno.Text
                Al.Text = "31/08/" & Anno.Text
            Case "Settembre"
                Dal.Text = "01/09/" & Anno.Text
                Al.Text = "30/09/" & Anno.Text
            Case "Ottobre"
                Dal.Text = "01/10/" & Anno.Text
                Al.Text = "31/10/" & Anno.Text
            Case "Novembre"
                Dal.Text = "01/11/" & Anno.Text
                Al.Text = "30/11/" & Anno.Text
            Case "Dicembre"
                Dal.Text = "01/12/" & Anno.Text
                Al.Text = "31/12/" & Anno.Text
            ' An empty month selects the whole year given in Anno.
            Case ""
                If Anno.Text <> "" Then
                    Dal.Text = "01/01/" & Anno.Text
                    Al.Text = "31/12/" & Anno.Text
                Else
                    Dal.Text = ""
                    Al.Text = ""
                End If
        End Select

        ' CliccatoSuResetDate is True only while ResetDalAl_Click clears the fields. This stops a
        ' refresh from running halfway through the reset.
        If CliccatoSuResetDate = False Then Aggiorna()

    End Sub


    Private Sub MeseCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeseCorrente.Click

        ' The month number is concatenated without padding, so month 3 gives "01/3/" followed by
        ' the year.
        Dal.Text = "01/" & Now.Month & "/" & Now.Year
        Al.Text = GiorniMese(Now.Month, Now.Year) & "/" & Now.Month & "/" & Now.Year
        Mese.Text = ConvertiMeseInStringa(Now.Month)
        Anno.Text = Now.Year
        Aggiorna()

    End Sub

    Private Sub ResetDalAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetDalAl.Click

        ' Clearing Mese can raise Mese_SelectedIndexChanged. The flag keeps that handler from
        ' calling Aggiorna while the fields are only partly cleared.
        CliccatoSuResetDate = True
        Dal.Text = ""
        Al.Text = ""
        Mese.Text = ""
        Anno.Text = ""
        CliccatoSuResetDate = False
        ' A single refresh runs after all four fields are empty.
        Aggiorna()

    End Sub

    Private Sub Dal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dal.KeyPress
        ' Enter (character 13) is swallowed, and focus stays in the field.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Dal.Focus()
        End If
        ' This line overrides what the block above set: Handled ends True for Enter and False for
        ' every other key.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub Al_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Al.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Al.Focus()
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub


    ''' <summary>
    ''' Clears the customer filter. An empty IndiceAnagrafica makes Val return 0, which
    ''' CreaDocumento_Click treats as no customer selected.
    ''' </summary>
    Sub PulisciCampiRagioneSociale()
        IndiceAnagrafica.Text = ""
        CodiceAnagrafica.Text = ""
        RagioneSociale.Text = ""
        PartitaIva.Text = ""
    End Sub

    Private Sub CodiceAnagrafica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAnagrafica.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' The lookup by code runs only while no index is loaded, since Val of empty text is 0.
            ' Once a customer is loaded, Enter is just swallowed.
            If Val(IndiceAnagrafica.Text) = 0 Then CaricaDatiAnagrafica("Codice")
            e.Handled = True
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    Private Sub RagioneSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSociale.KeyPress
        ' Enter refreshes using the name as typed, without loading a record.
        If Asc(e.KeyChar) = 13 Then Aggiorna()
    End Sub

    Private Sub RagioneSociale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RagioneSociale.KeyUp
        ' Up and Down are excluded so that moving through the drop-down list does not rebuild it.
        ' Any other key reruns the search from the current text.
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then CaricaComboRagioneSociale()
    End Sub

    Private Sub RagioneSociale_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.SelectedIndexChanged
        ' SelectedIndex is -1 when the text is typed rather than picked; then nothing is loaded.
        If RagioneSociale.SelectedIndex < 0 Then Exit Sub
        ' Any error while reading the matching index item or loading the record is ignored, and
        ' the handler simply ends.
        On Error Resume Next
        ' Both combos were filled in the same order, so the same position gives this name's
        ' Indice.
        IndiceAnagrafica.Text = IndiceAnagrafica.Items(RagioneSociale.SelectedIndex)
        CaricaDatiAnagrafica("Indice")
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Refills both combos with up to 99 names sorted from the typed text onward. The Indice of
    ''' each name goes into IndiceAnagrafica at the same position.
    ''' </summary>
    Public Sub CaricaComboRagioneSociale()
        Dim SelQuery As New OleDb.OleDbCommand
        Dim RowSel As OleDb.OleDbDataReader
        Dim StrSearch As Long
        Dim StrSearch2 As Long
        ' The caret position and selection are saved and restored around Items.Clear, so typing
        ' continues where it left off.
        StrSearch = RagioneSociale.SelectionStart
        StrSearch2 = RagioneSociale.SelectionLength

        IndiceAnagrafica.Items.Clear()
        RagioneSociale.Items.Clear()

        RagioneSociale.SelectionStart = StrSearch
        RagioneSociale.SelectionLength = StrSearch2

        ' The >= test is a sort-order comparison, not a prefix match. Typing "Ro" lists names from
        ' "Ro" onward, including later names that do not start with "Ro".
        g_Comando = " select Top 99 RagioneSociale, indice from tabellaanagrafiche where RagioneSociale >= ? ORDER by RagioneSociale "
        SelQuery.CommandText = g_Comando
        ' OleDb binds parameters by their position at each "?". The parameter name is not used for
        ' binding.
        SelQuery.Parameters.AddWithValue("@RagioneSociale", RagioneSociale.Text)
        SelQuery.Connection = ConnessioneDB
        RowSel = SelQuery.ExecuteReader()
        If RowSel.HasRows Then
            While RowSel.Read()
                RagioneSociale.Items.Add(RowSel.Item("RagioneSociale"))
                IndiceAnagrafica.Items.Add(RowSel.Item("Indice"))
            End While
        End If
        RowSel.Close()

    End Sub

    ''' <summary>
    ''' Loads one customer record by "Indice", "Codice" or "PartitaIva" and copies the first
    ''' matching row into the fields. If nothing matches, the fields stay as they were.
    ''' </summary>
    Public Sub CaricaDatiAnagrafica(ByVal CaricaDa As String)
        Dim SelQuery As New OleDb.OleDbCommand
        Dim RowSel As OleDb.OleDbDataReader

        ' The index is read with Val, so non-numeric text becomes 0.
        If CaricaDa = "Indice" Then g_Comando = " select * from TabellaAnagrafiche where indice = " & Val(IndiceAnagrafica.Text) & " "
        If CaricaDa = "Codice" Then
            g_Comando = " select * from TabellaAnagrafiche where codice = ? "
            SelQuery.Parameters.AddWithValue("@Codice", CodiceAnagrafica.Text)
        End If
        If CaricaDa = "PartitaIva" Then
            ' Matches either the bare number or the number with an "IT" prefix. Typing "123" finds
            ' a stored "123" or "IT123".
            g_Comando = " select * from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ? "
            SelQuery.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            SelQuery.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If

        SelQuery.CommandText = g_Comando
        SelQuery.Connection = ConnessioneDB
        RowSel = SelQuery.ExecuteReader()
        If RowSel.HasRows Then
            RowSel.Read()
            ' IndiceAnagrafica is set only for the code and VAT lookups. For "Indice" the caller
            ' has already set it.
            If CaricaDa = "Codice" Then
                IndiceAnagrafica.Text = RowSel.Item("Indice")
            End If
            If CaricaDa = "PartitaIva" Then
                IndiceAnagrafica.Text = RowSel.Item("Indice")
            End If
            ' ToString turns a database null into empty text.
            CodiceAnagrafica.Text = RowSel.Item("Codice").ToString()
            RagioneSociale.Text = RowSel.Item("RagioneSociale").ToString()
            PartitaIva.Text = RowSel.Item("PartitaIva").ToString()
        End If
        ' Aggiorna runs whether or not a record matched.
        Aggiorna()
        RowSel.Close()
    End Sub

    Private Sub ResetRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetRagioneSociale.Click
        PulisciCampiRagioneSociale()
        Aggiorna()
    End Sub

    Private Sub PartitaIva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIva.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If PartitaIva.Text <> "" Then
                ' The existence check runs first, so the fields are left untouched when no record
                ' has this VAT number.
                If CercaAnagraficaDa("PartitaIva") Then CaricaDatiAnagrafica("PartitaIva")
            End If
            e.Handled = True
        End If
        e.Handled = Convert.ToInt32(e.KeyChar) = 13
    End Sub

    ''' <summary>
    ''' Every key release with non-empty text repeats the lookup, so the customer loads as soon as
    ''' the typed number matches. Releasing Enter also comes here, after the KeyPress lookup.
    ''' </summary>
    Private Sub PartitaIva_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartitaIva.KeyUp
        If PartitaIva.Text <> "" Then
            If CercaAnagraficaDa("PartitaIva") Then CaricaDatiAnagrafica("PartitaIva")
        End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one row matches. Only "PartitaIva" builds a query here.
    ''' </summary>
    Public Function CercaAnagraficaDa(ByVal CercaDa As String) As Boolean
        Dim SelQuery As New OleDb.OleDbCommand
        Dim RowSel As OleDb.OleDbDataReader
        CercaAnagraficaDa = False

        If CercaDa = "PartitaIva" Then
            ' A value stored with the "IT" prefix is found too, as in CaricaDatiAnagrafica.
            g_Comando = " select Indice from TabellaAnagrafiche where PartitaIva = ? or PartitaIva = ? "
            SelQuery.Parameters.AddWithValue("@PartitaIva", PartitaIva.Text)
            SelQuery.Parameters.AddWithValue("@PartitaIvaIT", "IT" & PartitaIva.Text)
        End If

        SelQuery.CommandText = g_Comando
        SelQuery.Connection = ConnessioneDB
        RowSel = SelQuery.ExecuteReader()
        If RowSel.HasRows Then
            CercaAnagraficaDa = True
        Else
            CercaAnagraficaDa = False
        End If
        RowSel.Close()
    End Function

    Private Sub IndiceAnagrafica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndiceAnagrafica.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Returns True as soon as any grid row has non-empty text in column 9, the quantity entered
    ''' for fulfilment.
    ''' </summary>
    Function AlmenoUnaRigaEvasa() As Boolean
        AlmenoUnaRigaEvasa = False

        For y = 0 To GrigliaEvasioneArticoli.RowCount - 1
            If GrigliaEvasioneArticoli.Rows(y).Cells(9).FormattedValue <> "" Then
                AlmenoUnaRigaEvasa = True
                Exit For
            End If
        Next

    End Function


    ''' <summary>
    ''' For each marked row, sets TotaleEvasi to column 10 plus column 9. If column 10 shows 5 and
    ''' column 9 holds 3, TotaleEvasi becomes 8. It then saves that total into the source documents
    ''' through F_Documenti.
    ''' </summary>
    Public Sub Evadi()
        Dim AggiornaRighe As New OleDb.OleDbCommand
        Dim AggiornaRigheOnLine As New OleDb.OleDbCommand
        Dim QtaImpegnata As Double
        Dim QtaProvenienza As Double
        ' Slots 1 to 200 hold one entry per distinct column 0 value. Each entry stores that value,
        ' the row's column 4 value and the new total. Slot 0 is not used.
        Dim VarProvenienza(200, 3) As String
        Dim VarCod As Boolean
        Dim TrovatoCod As Boolean
        Dim BDOnLine As String

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        For y = 1 To 200
            VarProvenienza(y, 1) = ""
            VarProvenienza(y, 2) = ""
            VarProvenienza(y, 3) = ""
        Next

        VarCod = False

        'INIZIO PARTE PER SEMAFORO

        If g_ArchivioinCloud = True Then
            ' Semaforo("Rosso") and Semaforo("Verde") bracket the database writes when the archive
            ' is in the cloud.
            Semaforo("Rosso")
        End If

        ' BDOnLine collects every UPDATE, separated by ";". In cloud mode it is sent as one
        ' command after the loop. Locally, each UPDATE runs at once instead.
        BDOnLine = ""

        For x = 0 To GrigliaEvasioneArticoli.RowCount - 1

            'AGGIORNO LE QTA IN TABELLA RIGHE

            QtaImpegnata = 0
            QtaProvenienza = 0
            TrovatoCod = False
            If GrigliaEvasioneArticoli.Rows(x).Cells(9).FormattedValue <> "" Then


                QtaImpegnata = ConvertiInNumeroPerDB(GrigliaEvasioneArticoli.Rows(x).Cells(9).FormattedValue)
                QtaProvenienza = ConvertiInNumeroPerDB(GrigliaEvasioneArticoli.Rows(x).Cells(10).FormattedValue)

                g_Comando = "UPDATE TabellaRighe SET "
                ' Str always writes a "." decimal separator, whatever the regional settings, so
                ' the SQL number stays valid.
                g_Comando &= "TotaleEvasi =  " & Str(QtaProvenienza + QtaImpegnata) & " "
                ' Column 1 holds the Indice of the TabellaRighe row to update.
                g_Comando &= "WHERE Indice = " & Val(GrigliaEvasioneArticoli.Rows(x).Cells(1).FormattedValue) & " "
                BDOnLine &= g_Comando & ";"


                If g_ArchivioinCloud = False Then
                    AggiornaRighe.CommandText = g_Comando
                    AggiornaRighe.Connection = ConnessioneDB
                    AggiornaRighe.ExecuteNonQuery()
                    AggiornaRighe.Dispose()
                End If

                ' Only the first marked row for each column 0 value is recorded. Later rows with
                ' the same value keep the first row's column 4 value and total.
                For k = 1 To 200
                    If VarProvenienza(k, 1) = GrigliaEvasioneArticoli.Rows(x).Cells(0).FormattedValue Then
                        TrovatoCod = True
                        Exit For
                    End If
                Next
                If TrovatoCod = False Then
                    For k = 1 To 200
                        ' The value goes into the first empty slot.
                        If VarProvenienza(k, 1) = "" Then
                            VarProvenienza(k, 1) = GrigliaEvasioneArticoli.Rows(x).Cells(0).FormattedValue
                            VarProvenienza(k, 2) = GrigliaEvasioneArticoli.Rows(x).Cells(4).FormattedValue
                            ' The sum is stored as text in the string array.
                            VarProvenienza(k, 3) = QtaProvenienza + QtaImpegnata
                            Exit For
                        End If
                    Next
                End If

            End If

        Next


        If g_ArchivioinCloud = True And BDOnLine <> "" Then

            AggiornaRigheOnLine.CommandText = BDOnLine
            AggiornaRigheOnLine.Connection = ConnessioneDB
            AggiornaRigheOnLine.ExecuteNonQuery()
            AggiornaRigheOnLine.Dispose()

        End If

        'FINE PARTE PER SEMAFORO
        If g_ArchivioinCloud = True Then
            Semaforo("Verde")
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The bar advances once for each of the 200 slots, whether the slot is empty or not.
        ProgressBarMenu.Maximum = 200
        ProgressBarMenu.Value = 0

        ' Any open F_Documenti is closed first, so the loop works on a freshly shown, minimized
        ' form.
        If VerificaFormAperto("F_Documenti") = True Then F_Documenti.Close()

        g_FormDocumentiApertoDaEvadi = True
        F_Documenti.WindowState = FormWindowState.Minimized
        F_Documenti.Show()
        F_Documenti.WindowState = FormWindowState.Minimized
        For x = 1 To 200
            If VarProvenienza(x, 1) <> "" Then
                ' For each recorded slot, the source document is loaded using its column 0 value
                ' as Indice. Column 19 is then set on each of its rows whose column 0 equals the
                ' stored column 4 value, and the document is saved.
                F_Documenti.NuovoDocumento_Click("", AcceptButton)
                F_Documenti.Indice.Text = Val(VarProvenienza(x, 1))
                F_Documenti.CaricaDocumento()
                ' The loop stops before the last grid row.
                For y = 0 To F_Documenti.Righe.RowCount - 2
                    If F_Documenti.Righe.Rows(y).Cells(0).FormattedValue = VarProvenienza(x, 2) Then
                        F_Documenti.Righe.Rows(y).Cells(19).Value = VarProvenienza(x, 3)
                    End If
                Next
                ' The flag is set only around the save, so no confirmation message appears during
                ' the batch.
                g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
                F_Documenti.SalvaDocumento_Click("", AcceptButton)
                g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False
            End If

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next

        F_Documenti.Close()

        TimerProgressBar.Start()

        Me.Enabled = True

        ' An "Evasione articoli" entry is logged unless logging is disabled.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Evasione articoli", False)

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub EvadiArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvadiArticoli.Click

        GrigliaEvasioneArticoli.ClearSelection()

        ' The confirmation and Evadi run only when at least one quantity was entered. Aggiorna
        ' then reloads the grid with the new totals.
        If AlmenoUnaRigaEvasa() = False Then
            MsgBox("Nessun articolo evaso, impossibile eseguire l'operazione!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            If MsgBox("Evadere le quantità degli articoli inserite?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Evadi()
            Aggiorna()
            MsgBox("Procedura eseguita correttamente!", MsgBoxStyle.Information)
        End If
    End Sub


    ''' <summary>
    ''' Runs Evadi, then opens F_Documenti with the chosen document type and customer. It adds one
    ''' row for each marked grid row, using the article from column 4 and the quantity from column
    ''' 9.
    ''' </summary>
    Private Sub CreaDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaDocumento.Click
        GrigliaEvasioneArticoli.ClearSelection()

        If AlmenoUnaRigaEvasa() = False Then
            MsgBox("Nessun articolo evaso, impossibile eseguire l'operazione!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Doc.Text = "" Then
            MsgBox("Selezionare il tipo di documento da creare!", MsgBoxStyle.Critical)
            Doc.Focus()
            Exit Sub
        End If

        If MsgBox("Evadere le quantità degli articoli inserite e creare il documento: """ & Doc.Text & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Evadi()

        Me.Cursor = Cursors.WaitCursor

        AggiornaInActivate = True
        F_Documenti.Close()
        F_Documenti.Show()

        F_Documenti.CodiceDocumento.Text = CodiceDocumento.Text
        ' Doc is set to the position of the chosen code in CodiceDocumento, so the two combos are
        ' matched by position.
        F_Documenti.Doc.SelectedIndex = F_Documenti.CodiceDocumento.SelectedIndex

        ' The customer is copied only when a code is present and a record index greater than 0 is
        ' loaded.
        If Trim(CodiceAnagrafica.Text) <> "" And Val(IndiceAnagrafica.Text) > 0 Then
            F_Documenti.CodiceAnagrafica.Text = Trim(CodiceAnagrafica.Text)
            F_Documenti.CaricaDatiAnagrafica("Codice")
        End If

        For x = 0 To GrigliaEvasioneArticoli.RowCount - 1
            If GrigliaEvasioneArticoli.Rows(x).Cells(9).FormattedValue <> "" Then
                F_Documenti.Righe.Rows.Add()
                ' RowCount - 2 is the row just added, the one before the grid's last row.
                F_Documenti.InserisciArticoloInRiga(GrigliaEvasioneArticoli.Rows(x).Cells(4).FormattedValue, F_Documenti.Righe.RowCount - 2, "Articolo")
                ' Column 3 receives the quantity rounded to g_DecimaliQta places. Column 10
                ' receives the row total rounded to g_DecimaliValuta places, and the document
                ' totals are recalculated after each row.
                F_Documenti.Righe(3, F_Documenti.Righe.RowCount - 2).Value = FormatNumber(ConvertiInNumeroPerDB(GrigliaEvasioneArticoli.Rows(x).Cells(9).FormattedValue), g_DecimaliQta)
                F_Documenti.Righe(10, F_Documenti.Righe.RowCount - 2).Value = FormatNumber(F_Documenti.TotaleRiga(F_Documenti.Righe.RowCount - 2), g_DecimaliValuta)
                F_Documenti.CalcolaTotali()
            End If
        Next

        F_Documenti.Righe.ClearSelection()
        F_Documenti.KeyPreview = False

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub LabelDal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDal.Click
        ' The calendar opens on the current Dal text through g_DataSelezionata. An empty result
        ' leaves Dal unchanged, and any error is ignored.
        On Error Resume Next
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If
        Aggiorna()
        Dal.Focus()
        On Error GoTo 0
    End Sub

    Private Sub Dal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.GotFocus
        ' The clickable LabelDal is hidden while Dal has focus, and any existing text is selected
        ' for overtyping.
        LabelDal.Visible = False

        If Dal.Text <> "" Then Dal.SelectAll()

    End Sub

    Private Sub Dal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.LostFocus

        ' The label is shown or hidden here before the text is normalized. If the text is then
        ' cleared, Dal_TextChanged checks the label again.
        If Dal.Text = "" Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If

        ' The typed text is normalized by ConvertiInData. Anything IsDateCris rejects is cleared.
        Me.Dal.Text = ConvertiInData(Dal.Text)
        If IsDateCris(Dal.Text) = False Then Dal.Text = ""
    End Sub

    Private Sub Dal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.TextChanged
        ' The label is shown only when Dal is empty and not focused, so typing never reveals it.
        If Dal.Text = "" And Dal.Focused = False Then
            LabelDal.Visible = True
        Else
            LabelDal.Visible = False
        End If
    End Sub


    Private Sub LabelAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAl.Click
        ' Works like LabelDal_Click, but for the Al date.
        On Error Resume Next
        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If
        Aggiorna()
        Al.Focus()
        On Error GoTo 0
    End Sub


End Class
