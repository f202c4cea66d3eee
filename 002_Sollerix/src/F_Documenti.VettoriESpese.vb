' Runs the transport, carrier, vehicle and expense parts of the document form. Enter moves focus
' along fixed chains of fields. Combo boxes are refilled from fixed defaults plus distinct values
' already saved in TabellaDocumenti, and choosing a vehicle or carrier fills its detail fields
' from the database. Every query uses the shared ConnessioneDB and g_Comando, so the connection
' must be open before any loader runs. Carrier search keeps RagioneSocialeVettore and
' IndiceVettore filled in the same order, so an index in one finds the key in the other. Each
' Pulisci button clears its fields and then calls CalcolaTotali.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter (code 13) moves focus to Peso. Other keys are left alone.
    ''' </summary>
    Private Sub UMPeso_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles UMPeso.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                Peso.Focus()

        End Select

        ' Handled is True only for Enter, so that key is swallowed instead of reaching the
        ' control, and every other key passes through.
        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Enter jumps into the carrier block at RagioneSocialeVettore. A typed period (46) is replaced
    ''' by a comma.
    ''' </summary>
    Private Sub Peso_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Peso.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                RagioneSocialeVettore.Focus()

            Case 46

                e.KeyChar = ","

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Start of the vehicle chain: CodiceAutomezzo, DescrizioneAutomezzo, Modello, Targa,
    ''' Proprietario.
    ''' </summary>
    Private Sub CodiceAutomezzo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceAutomezzo.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                DescrizioneAutomezzo.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub DescrizioneAutomezzo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneAutomezzo.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                Modello.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Modello_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Modello.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                Targa.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub Targa_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Targa.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                Proprietario.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' This handler is empty, so Enter on Proprietario is not intercepted and the vehicle chain
    ''' ends here.
    ''' </summary>
    Private Sub Proprietario_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Proprietario.KeyPress

    End Sub

    ''' <summary>
    ''' Start of the carrier chain: RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva,
    ''' NumeroIscrizioneAlbo, then on into the vehicle block.
    ''' </summary>
    Private Sub RagioneSocialeVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSocialeVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                IndirizzoVettore.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub IndirizzoVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles IndirizzoVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                CapVettore.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub CapVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CapVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                ComuneVettore.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub ComuneVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComuneVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                ProvinciaVettore.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub ProvinciaVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ProvinciaVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                PartitaIvaVettore.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub PartitaIvaVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIvaVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                NumeroIscrizioneAlboVettore.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    Private Sub NumeroIscrizioneAlboVettore_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroIscrizioneAlboVettore.KeyPress
        Select Case Asc(e.KeyChar)

            Case 13

                ' The carrier chain leaves here for the vehicle section. It lands on
                ' DescrizioneAutomezzo and skips CodiceAutomezzo.
                DescrizioneAutomezzo.Focus()

        End Select

        e.Handled = Convert.ToInt32(e.KeyChar) = 13

    End Sub

    ''' <summary>
    ''' Lists the codes of vehicles with attivo = 1, sorted by code. The current text is saved
    ''' before the items are cleared and put back afterwards, so a typed or loaded code survives the
    ''' refill.
    ''' </summary>
    Public Sub CaricaAutomezzi()
        ' With Resume Next, a failure such as a closed connection skips to the next statement. The
        ' list can then be left empty or partial and no message is shown.
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim Vecchio_Codice_Automezzo As String

        Vecchio_Codice_Automezzo = CodiceAutomezzo.Text
        CodiceAutomezzo.Text = ""
        CodiceAutomezzo.Items.Clear()
        CodiceAutomezzo.Text = Vecchio_Codice_Automezzo

        g_Comando = "Select Codice FROM TabellaAutomezzi WHERE attivo = 1 order by Codice "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                CodiceAutomezzo.Items.Add(Rs("Codice"))
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Looks up the vehicle whose code equals the combo text and copies four columns from the first
    ''' matching row. There is no error handler, so exceptions reach the caller.
    ''' </summary>
    Public Sub CaricaDatiAutomezzo()
        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        g_Comando = "Select * FROM TabellaAutomezzi where Codice = ? "
        Comando.CommandText = g_Comando
        ' OleDb matches "?" placeholders by position, so the name given here plays no part in the
        ' match.
        Comando.Parameters.AddWithValue("?", ConvertiInStringa(CodiceAutomezzo.Text))
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        ' When no row matches, the detail fields are not touched. The SelectedIndexChanged handler
        ' blanks them first so that old values do not linger.
        If Rs.HasRows Then
            Rs.Read()
            DescrizioneAutomezzo.Text = Rs("Descrizione")
            Modello.Text = Rs("Modello")
            Targa.Text = Rs("Targa")
            Proprietario.Text = Rs("Proprietario")
        End If

        Rs.Close()

    End Sub

    ''' <summary>
    ''' The fields are cleared before the lookup, so a code with no record leaves all four empty.
    ''' </summary>
    Private Sub CodiceAutomezzo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CodiceAutomezzo.SelectedIndexChanged
        DescrizioneAutomezzo.Text = ""
        Modello.Text = ""
        Targa.Text = ""
        Proprietario.Text = ""

        CaricaDatiAutomezzo()

    End Sub

    ''' <summary>
    ''' Adds three fixed choices, then the distinct saved values (GROUP BY makes each appear once)
    ''' from rows with indice &gt; 0.
    ''' </summary>
    Public Sub CaricaTrasportoAMezzoDi()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaTrasportoAMezzoDi As String

        VecchiaTrasportoAMezzoDi = TrasportoAMezzoDi.Text
        TrasportoAMezzoDi.Text = ""
        TrasportoAMezzoDi.Items.Clear()
        TrasportoAMezzoDi.Text = VecchiaTrasportoAMezzoDi

        TrasportoAMezzoDi.Items.Add("Cedente")
        TrasportoAMezzoDi.Items.Add("Cessionario")
        TrasportoAMezzoDi.Items.Add("Vettore")

        g_Comando = "Select TrasportoAMezzoDi FROM TabellaDocumenti WHERE indice > 0 GROUP BY TrasportoAMezzoDi ORDER BY TrasportoAMezzoDi "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                ' Blanks and the fixed choices are skipped to avoid duplicates. For example, saved
                ' values "", "Vettore" and "Corriere" add only "Corriere" after the three fixed
                ' entries.
                If Rs("TrasportoAMezzoDi") <> "" And Rs("TrasportoAMezzoDi") <> "Cedente" And Rs("TrasportoAMezzoDi") <> "Cessionario" And Rs("TrasportoAMezzoDi") <> "Vettore" Then
                    TrasportoAMezzoDi.Items.Add(Rs("TrasportoAMezzoDi"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern as the other loaders, with "Vendita" as the only fixed entry.
    ''' </summary>
    Public Sub CaricaCausale()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaCausale As String

        VecchiaCausale = Causale.Text
        Causale.Text = ""
        Causale.Items.Clear()
        Causale.Text = VecchiaCausale

        Causale.Items.Add("Vendita")

        g_Comando = "Select Causale FROM TabellaDocumenti WHERE indice > 0 GROUP BY Causale ORDER BY Causale "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                If Rs("Causale") <> "" And Rs("Causale") <> "Vendita" Then
                    Causale.Items.Add(Rs("Causale"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern, with the fixed entries "Franco" and "Assegnato".
    ''' </summary>
    Public Sub CaricaPorto()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaPorto As String

        VecchiaPorto = Porto.Text
        Porto.Text = ""
        Porto.Items.Clear()
        Porto.Text = VecchiaPorto

        Porto.Items.Add("Franco")
        Porto.Items.Add("Assegnato")

        g_Comando = "Select Porto FROM TabellaDocumenti WHERE indice > 0 GROUP BY Porto ORDER BY Porto "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                If Rs("Porto") <> "" And Rs("Porto") <> "Franco" And Rs("Porto") <> "Assegnato" Then
                    Porto.Items.Add(Rs("Porto"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' There are no fixed entries here, so with no saved non-empty Aspetto values the list stays
    ''' empty.
    ''' </summary>
    Public Sub CaricaAspetto()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchioAspetto As String

        VecchioAspetto = Aspetto.Text
        Aspetto.Text = ""
        Aspetto.Items.Clear()
        Aspetto.Text = VecchioAspetto

        g_Comando = "Select Aspetto FROM TabellaDocumenti WHERE indice > 0 GROUP BY Aspetto ORDER BY Aspetto "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                If Rs("Aspetto") <> "" Then
                    Aspetto.Items.Add(Rs("Aspetto"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Search as you type, run from KeyUp. It lists up to 99 carriers (Vettore = 1) whose name
    ''' sorts at or after the typed text. For example, typing "Ro" starts the list at the first name
    ''' from "Ro" onward, and later names not beginning with "Ro" are included too. There is no
    ''' error handler.
    ''' </summary>
    Public Sub CaricaComboRagioneSocialeVettore()
        Dim Comando As New OleDb.OleDbCommand

        Dim StartPosition As Long
        Dim SelectionLength As Long
        StartPosition = RagioneSocialeVettore.SelectionStart
        SelectionLength = RagioneSocialeVettore.SelectionLength

        ' Both lists are cleared together so that position k in each refers to the same record.
        IndiceVettore.Items.Clear()

        RagioneSocialeVettore.Items.Clear()

        ' The caret and selection are put back after the clear so the user keeps typing where they
        ' were.
        RagioneSocialeVettore.SelectionStart = StartPosition
        RagioneSocialeVettore.SelectionLength = SelectionLength

        g_Comando = " select Top 99 RagioneSociale, Indice from TabellaAnagrafiche where RagioneSociale >= ?  and Vettore = 1 ORDER by RagioneSociale "
        Comando.CommandText = g_Comando
        Comando.Parameters.AddWithValue("?", ConvertiInStringa(RagioneSocialeVettore.Text))
        Comando.Connection = ConnessioneDB
        Dim Rs As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                RagioneSocialeVettore.Items.Add(Rs("RagioneSociale"))
                IndiceVettore.Items.Add(Rs("Indice"))
            Loop
        End If
        Rs.Close()

        ' The blank entry is added to both lists, so they stay the same length and an index chosen
        ' in one stays valid in the other.
        IndiceVettore.Items.Add("")
        RagioneSocialeVettore.Items.Add("")

    End Sub

    ''' <summary>
    ''' The selected position picks the matching Indice from the parallel list. If nothing is
    ''' selected, Items(-1) fails and Resume Next skips the assignment. CaricaDatiVettore then runs
    ''' with whatever IndiceVettore already holds.
    ''' </summary>
    Private Sub RagioneSocialeVettore_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles RagioneSocialeVettore.SelectedIndexChanged
        On Error Resume Next

        IndiceVettore.Text = IndiceVettore.Items(RagioneSocialeVettore.SelectedIndex)

        CaricaDatiVettore()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Val turns the index text into a number, so "12" gives 12 and "" gives 0. That number goes
    ''' straight into the SQL text. The first matching row fills every carrier field; with no row,
    ''' the fields stay as they are.
    ''' </summary>
    Public Sub CaricaDatiVettore()
        Dim Comando As New OleDb.OleDbCommand

        g_Comando = " select Codice, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, NumeroIscrizioneAlbo from TabellaAnagrafiche where Indice = " & Val(IndiceVettore.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Rs As OleDb.OleDbDataReader = Comando.ExecuteReader
        If Rs.HasRows Then
            Rs.Read()
            CodiceVettore.Text = Rs("Codice")
            ' This also overwrites the searched text with the stored name.
            RagioneSocialeVettore.Text = Rs("RagioneSociale")
            IndirizzoVettore.Text = Rs("Indirizzo")
            CapVettore.Text = Rs("Cap")
            ComuneVettore.Text = Rs("Comune")
            ProvinciaVettore.Text = Rs("Provincia")
            PartitaIvaVettore.Text = Rs("PartitaIva")
            NumeroIscrizioneAlboVettore.Text = Rs("NumeroIscrizioneAlbo")
        End If
        Rs.Close()

    End Sub

    ''' <summary>
    ''' Every key except Up and Down requeries the list. Arrowing through the dropdown therefore
    ''' does not rebuild the items being browsed.
    ''' </summary>
    Private Sub RagioneSocialeVettore_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RagioneSocialeVettore.KeyUp
        If e.KeyCode <> Keys.Up And e.KeyCode <> Keys.Down Then
            CaricaComboRagioneSocialeVettore()
        End If
    End Sub

    ''' <summary>
    ''' IndiceVettore is cleared as well, so a later CaricaDatiVettore does not reload the old
    ''' carrier.
    ''' </summary>
    Private Sub ResetCampiVettore_Click(sender As System.Object, e As System.EventArgs) Handles ResetCampiVettore.Click
        IndiceVettore.Text = ""

        CodiceVettore.Text = ""
        RagioneSocialeVettore.Text = ""
        IndirizzoVettore.Text = ""
        CapVettore.Text = ""
        ComuneVettore.Text = ""
        ProvinciaVettore.Text = ""
        PartitaIvaVettore.Text = ""
        NumeroIscrizioneAlboVettore.Text = ""
    End Sub

    ''' <summary>
    ''' Only the text is cleared here; the vehicle code list keeps its items.
    ''' </summary>
    Private Sub ResetCampiAutomezzo_Click(sender As System.Object, e As System.EventArgs) Handles ResetCampiAutomezzo.Click
        CodiceAutomezzo.Text = ""
        DescrizioneAutomezzo.Text = ""
        Modello.Text = ""
        Targa.Text = ""
        Proprietario.Text = ""
    End Sub

    ''' <summary>
    ''' Fills in the current date and time using the short formats of the regional settings.
    ''' </summary>
    Private Sub ProponiDataEOraInizioTrasporto_Click(sender As System.Object, e As System.EventArgs) Handles ProponiDataEOraInizioTrasporto.Click
        DataInizioTrasporto.Text = FormatDateTime(Now, DateFormat.ShortDate)
        OraInizioTrasporto.Text = FormatDateTime(Now, DateFormat.ShortTime)
    End Sub

    ''' <summary>
    ''' Lists column 1 of VCodiciIva for rows 1 to 50 and stops at the first empty entry. If rows 1
    ''' to 3 are filled and row 4 is empty, three items appear, and anything after the gap is left
    ''' out.
    ''' </summary>
    Public Sub CaricaIvaSpese()
        On Error Resume Next

        Dim VecchioCodiceIva As String
        VecchioCodiceIva = IvaSpese.Text
        IvaSpese.Text = ""
        IvaSpese.Items.Clear()
        IvaSpese.Text = VecchioCodiceIva

        For c1 = 1 To 50
            If VCodiciIva(c1, 1) <> "" Then
                IvaSpese.Items.Add(VCodiciIva(c1, 1))
            Else
                Exit For
            End If
        Next

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same scan of VCodiciIva as CaricaIvaSpese, for CodiceIvaSpeseIncasso, with the current text
    ''' kept across the refill.
    ''' </summary>
    Public Sub CaricaIvaSpeseIncasso()
        On Error Resume Next

        Dim VecchioCodiceIva As String
        VecchioCodiceIva = CodiceIvaSpeseIncasso.Text
        CodiceIvaSpeseIncasso.Text = ""
        CodiceIvaSpeseIncasso.Items.Clear()
        CodiceIvaSpeseIncasso.Text = VecchioCodiceIva

        For c1 = 1 To 50
            If VCodiciIva(c1, 1) <> "" Then
                CodiceIvaSpeseIncasso.Items.Add(VCodiciIva(c1, 1))
            Else
                Exit For
            End If
        Next

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same scan again, this time for IvaBollo.
    ''' </summary>
    Public Sub CaricaIvaBollo()
        On Error Resume Next

        Dim VecchioCodiceIva As String
        VecchioCodiceIva = IvaBollo.Text
        IvaBollo.Text = ""
        IvaBollo.Items.Clear()
        IvaBollo.Text = VecchioCodiceIva

        For c1 = 1 To 50
            If VCodiciIva(c1, 1) <> "" Then
                IvaBollo.Items.Add(VCodiciIva(c1, 1))
            Else
                Exit For
            End If
        Next

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern as the other description loaders, with "Spese di Trasporto" as the fixed first
    ''' entry.
    ''' </summary>
    Public Sub CaricaDescrizioneSpese()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaDescrizioneSpese As String

        VecchiaDescrizioneSpese = DescrizioneSpese.Text
        DescrizioneSpese.Text = ""
        DescrizioneSpese.Items.Clear()
        DescrizioneSpese.Text = VecchiaDescrizioneSpese

        DescrizioneSpese.Items.Add("Spese di Trasporto")

        g_Comando = "Select DescrizioneSpese FROM TabellaDocumenti WHERE indice > 0 GROUP BY DescrizioneSpese ORDER BY DescrizioneSpese "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                If Rs("DescrizioneSpese") <> "" And Rs("DescrizioneSpese") <> "Spese di Trasporto" Then
                    DescrizioneSpese.Items.Add(Rs("DescrizioneSpese"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Same pattern, with "Acconto" as the fixed entry.
    ''' </summary>
    Public Sub CaricaDescrizioneAcconto()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaDescrizioneAcconto As String

        VecchiaDescrizioneAcconto = DescrizioneAcconto.Text
        DescrizioneAcconto.Text = ""
        DescrizioneAcconto.Items.Clear()
        DescrizioneAcconto.Text = VecchiaDescrizioneAcconto

        DescrizioneAcconto.Items.Add("Acconto")

        g_Comando = "Select DescrizioneAcconto FROM TabellaDocumenti WHERE indice > 0 GROUP BY DescrizioneAcconto ORDER BY DescrizioneAcconto "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                If Rs("DescrizioneAcconto") <> "" And Rs("DescrizioneAcconto") <> "Acconto" Then
                    DescrizioneAcconto.Items.Add(Rs("DescrizioneAcconto"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same pattern, with "Bollo" as the fixed entry.
    ''' </summary>
    Public Sub CaricaDescrizioneBollo()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaDescrizioneBollo As String

        VecchiaDescrizioneBollo = DescrizioneBollo.Text
        DescrizioneBollo.Text = ""
        DescrizioneBollo.Items.Clear()
        DescrizioneBollo.Text = VecchiaDescrizioneBollo

        DescrizioneBollo.Items.Add("Bollo")

        g_Comando = "Select DescrizioneBollo FROM TabellaDocumenti WHERE indice > 0 GROUP BY DescrizioneBollo ORDER BY DescrizioneBollo "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                If Rs("DescrizioneBollo") <> "" And Rs("DescrizioneBollo") <> "Bollo" Then
                    DescrizioneBollo.Items.Add(Rs("DescrizioneBollo"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Adds two fixed entries, then the saved distinct values.
    ''' </summary>
    Public Sub CaricaDescrizioneSottraiAggiungi()
        On Error Resume Next

        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader

        Dim VecchiaDescrizioneSottraiAggiungi As String

        VecchiaDescrizioneSottraiAggiungi = DescrizioneSottraiAggiungi.Text
        DescrizioneSottraiAggiungi.Text = ""
        DescrizioneSottraiAggiungi.Items.Clear()
        DescrizioneSottraiAggiungi.Text = VecchiaDescrizioneSottraiAggiungi

        DescrizioneSottraiAggiungi.Items.Add("Anticipazioni")
        DescrizioneSottraiAggiungi.Items.Add("Incentivo")

        g_Comando = "Select DescrizioneSottraiAggiungi FROM TabellaDocumenti WHERE indice > 0 GROUP BY DescrizioneSottraiAggiungi ORDER BY DescrizioneSottraiAggiungi "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read
                ' The fixed names are compared in upper case, so a saved "INCENTIVO" or
                ' "anticipazioni" is also skipped and not listed twice.
                If Rs("DescrizioneSottraiAggiungi") <> "" And UCase(Rs("DescrizioneSottraiAggiungi")) <> UCase("Incentivo") And UCase(Rs("DescrizioneSottraiAggiungi")) <> UCase("Anticipazioni") Then
                    DescrizioneSottraiAggiungi.Items.Add(Rs("DescrizioneSottraiAggiungi"))
                End If
            Loop
        End If
        Rs.Close()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Unlike the other loaders, this one does not keep the current text: the description and
    ''' CodicePagamentoAcconto are both blanked. A leading empty item lets the user pick no payment.
    ''' It then lists column 3 of VPagamenti for rows 1 to 100, stopping at the first row whose
    ''' column 1 is empty.
    ''' </summary>
    Public Sub CaricaPagamentiAcconto()
        On Error Resume Next

        PagamentoAcconto.Text = ""
        PagamentoAcconto.Items.Clear()

        CodicePagamentoAcconto.Text = ""

        PagamentoAcconto.Items.Add("")

        For c1 = 1 To 100
            If VPagamenti(c1, 1) <> "" Then
                PagamentoAcconto.Items.Add(VPagamenti(c1, 3))
            Else
                Exit For
            End If
        Next

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Finds the first row whose column 3 equals the combo text, ignoring case, and copies that
    ''' row's column 2 into CodicePagamentoAcconto. Picking the leading blank item reaches the first
    ''' empty row, which clears the code. If all 100 rows are filled and none match, the code is
    ''' left unchanged.
    ''' </summary>
    Public Sub CaricaCodicePagamentoAcconto()
        On Error Resume Next

        For c1 = 1 To 100
            If VPagamenti(c1, 1) <> "" Then
                If UCase(VPagamenti(c1, 3)) = UCase(ConvertiInStringa(PagamentoAcconto.Text)) Then
                    CodicePagamentoAcconto.Text = VPagamenti(c1, 2)
                    Exit For
                End If
            Else
                CodicePagamentoAcconto.Text = ""
                Exit For
            End If
        Next

        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Keeps the payment code in step with each description chosen from the list.
    ''' </summary>
    Private Sub PagamentoAcconto_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles PagamentoAcconto.SelectedIndexChanged
        CaricaCodicePagamentoAcconto()
    End Sub

    ''' <summary>
    ''' Clears the expense fields, then CalcolaTotali recomputes so the totals no longer include the
    ''' removed amount.
    ''' </summary>
    Private Sub PulisciCampiSpese_Click(sender As System.Object, e As System.EventArgs) Handles PulisciCampiSpese.Click
        DescrizioneSpese.Text = ""
        ImportoSpese.Text = ""
        IvaSpese.Text = ""

        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' The code is cleared along with the description, so no payment code outlives the cleared
    ''' advance.
    ''' </summary>
    Private Sub PulisciCampiAcconto_Click(sender As System.Object, e As System.EventArgs) Handles PulisciCampiAcconto.Click
        DescrizioneAcconto.Text = ""
        CodicePagamentoAcconto.Text = ""
        PagamentoAcconto.Text = ""
        ImportoAcconto.Text = ""

        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Clears the stamp number, amount and code, then recomputes the totals.
    ''' </summary>
    Private Sub PulisciCampiBollo_Click(sender As System.Object, e As System.EventArgs) Handles PulisciCampiBollo.Click
        DescrizioneBollo.Text = ""
        NumeroBollo.Text = ""
        ImportoBollo.Text = ""
        IvaBollo.Text = ""

        CalcolaTotali()
    End Sub

    ''' <summary>
    ''' Clears both fields, then CalcolaTotali recomputes so the removed adjustment drops out of the
    ''' totals.
    ''' </summary>
    Private Sub PulisciCampiSottraiAggiungi_Click(sender As System.Object, e As System.EventArgs) Handles PulisciCampiSottraiAggiungi.Click
        DescrizioneSottraiAggiungi.Text = ""
        ImportoSottraiAggiungi.Text = ""

        CalcolaTotali()
    End Sub

End Class
