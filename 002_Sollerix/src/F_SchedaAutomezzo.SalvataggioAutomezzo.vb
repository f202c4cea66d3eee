' Runs the new, save and delete actions of the company-vehicle card and the keyboard and change
' tracking of its fields. Salva_Click checks the required fields and the date, then runs the code,
' description and plate uniqueness checks, any of which may load another card and stop the save.
' It then chooses UPDATE or INSERT by looking up the current Indice, and after an insert it reads
' back the generated key. Every TextChanged handler sets the shared Modificato flag, which
' Nuovo_Click checks through VerificaModificato before clearing the form and which a save resets.
Imports System.Data.OleDb

Partial Public Class F_SchedaAutomezzo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaving the field normalises the typed date, and text that still is not a date is emptied,
    ''' so Salva_Click later sees either a valid date or an empty field.
    ''' </summary>
    Private Sub DataImmatricolazione_LostFocus(sender As Object, e As EventArgs) Handles DataImmatricolazione.LostFocus

        DataImmatricolazione.Text = ConvertiInDataSenzaMsgbox(DataImmatricolazione.Text)

        If Not IsDateCris(DataImmatricolazione.Text) Then
            DataImmatricolazione.Text = ""
        End If

    End Sub

    Private Sub Cancella_Click(sender As Object, e As EventArgs) Handles Cancella.Click

        Dim Comando As OleDbCommand
        Comando = New OleDbCommand

        ' Val of an empty or non-numeric Indice gives 0, which means no saved card is loaded.
        If Val(Indice.Text) = 0 Then

            MsgBox("Selezionare la scheda da cancellare!", MsgBoxStyle.Critical)

        Else

            If MsgBox("Attenzione, cancellare la scheda dell'automezzo: " & Descrizione.Text & "?", vbYesNo + MsgBoxStyle.Question) = vbNo Then Exit Sub

            ' Val yields a number, so the key is concatenated into the SQL unquoted; the vehicle
            ' row is deleted first, then its detail rows linked through IndiceAutomezzo.
            g_Comando = "DELETE from TabellaAutomezziAziendali where indice = " & Val(Indice.Text)
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            g_Comando = "DELETE from TabellaRigheAutomezziAziendali where IndiceAutomezzo = " & Val(Indice.Text)
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' Attachments are removed while Indice, Codice, Descrizione and Targa still hold the
            ' deleted card's values; they are also used by the log line, so both must stay before
            ' Nuovo_Click clears the form.
            CancellaAllegati()

            If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Cancellazione scheda automezzo aziendale (" & Codice.Text & " - " & Descrizione.Text & " - " & Targa.Text & ")", False)

            ' Reuses the New handler to clear the form and reload the grids and description list.
            Nuovo_Click("", AcceptButton)

            AggiornaGriglia()
            AggiornaGrigliaAssicurazione()
            AggiornaGrigliaBollo()

            ' Global flag telling other code that the vehicle list must be rebuilt.
            g_AggiornaElencoAutomezzi = True

            ' The start form's info panel is marked for refresh only when it has the vehicles tab.
            If F_PrimoAvvio.PanelInfo.TabPages.Contains(F_PrimoAvvio.PanelInfo.TabPages("TabPageAutomezzi")) Then AggiornareContenutiGroupBoxInfoAvvio = True

            ' Modal confirmation dialog shown after the deletion.
            F_MsgBox.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Clears the form for a new card; if there are unsaved edits and VerificaModificato returns
    ''' False, nothing is cleared.
    ''' </summary>
    Private Sub Nuovo_Click(sender As Object, e As EventArgs) Handles Nuovo.Click

        If Modificato Then
            If Not VerificaModificato() Then Exit Sub
        End If

        PulisciCampi()
        AggiornaGriglia()
        AggiornaGrigliaAssicurazione()
        AggiornaGrigliaBollo()
        CaricaDescrizione()

        Codice.Focus()

        ' Cleared so that later selections in Descrizione load cards again, since
        ' Descrizione_SelectedIndexChanged exits while this flag is True.
        FareSelectionChangeDescrizione = False

        ' Reset last because clearing and reloading fields fires the TextChanged handlers, which
        ' set Modificato back to True.
        Modificato = False

    End Sub

    ''' <summary>
    ''' Returns True only when the first row with this code has a different Indice. Example: editing
    ''' card 5 whose own row has Indice 5 gives False; a new card (Indice 0) whose code belongs to
    ''' card 7 gives True, shows an error and offers to load card 7.
    ''' </summary>
    Function EsistenzaCodice(ByVal IndiceTMP As Long, ByVal CodiceTMP As String) As Boolean

        Dim Comando As OleDbCommand
        Dim Reader As OleDbDataReader
        Dim EsisteCodice As Boolean
        Comando = New OleDbCommand

        EsisteCodice = False

        g_Comando = "Select Indice, Descrizione from TabellaAutomezziAziendali where codice = ? "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("?", CodiceTMP)
        Reader = Comando.ExecuteReader

        If Reader.HasRows Then

            Reader.Read()

            If Reader("Indice") <> IndiceTMP Then

                EsisteCodice = True

                MsgBox("Attenzione codice già esistente per l'automezzo: " & Reader("Descrizione") & ", impossibile memorizzare!", MsgBoxStyle.Critical)

                If MsgBox("Caricare la scheda automezzo di: " & Reader("Descrizione") & "?", vbYesNo + MsgBoxStyle.Question) = vbYes Then

                    Indice.Text = Reader("Indice")

                    ' The reader is closed before loading the other card, and the early Return
                    ' skips the later Close.
                    Reader.Close()

                    CaricaDatiAutomezzo("Indice")

                    Return EsisteCodice

                End If

            End If

        End If

        Reader.Close()

        Return EsisteCodice

    End Function

    ''' <summary>
    ''' Same rule as EsistenzaCodice applied to the plate: True only if another card already has
    ''' this Targa, with the option to load that card.
    ''' </summary>
    Function EsistenzaTargaAutomezzo(ByVal IndiceTMP As Long, ByVal TargaTMP As String) As Boolean

        Dim Comando As OleDbCommand
        Dim Reader As OleDbDataReader
        Dim EsisteTarga As Boolean
        Comando = New OleDbCommand

        EsisteTarga = False

        g_Comando = "Select Indice, Descrizione from TabellaAutomezziAziendali where Targa = ? "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("?", TargaTMP)
        Reader = Comando.ExecuteReader

        If Reader.HasRows Then

            Reader.Read()

            If Reader("Indice") <> IndiceTMP Then

                EsisteTarga = True

                MsgBox("Attenzione targa già esistente per l'automezzo: " & Reader("Descrizione") & ", impossibile memorizzare!", MsgBoxStyle.Critical)

                If MsgBox("Caricare la scheda automezzo di: " & Reader("Descrizione") & "?", vbYesNo + MsgBoxStyle.Question) = vbYes Then

                    Indice.Text = Reader("Indice")

                    Reader.Close()

                    CaricaDatiAutomezzo("Indice")

                    Return EsisteTarga

                End If

            End If

        End If

        Reader.Close()

        Return EsisteTarga

    End Function

    ''' <summary>
    ''' Same rule applied to the description; the error message leaves out the vehicle name because
    ''' it would be the text just typed.
    ''' </summary>
    Function EsistenzaDescrizioneAutomezzo(ByVal IndiceTMP As Long, ByVal DescrizioneTMP As String) As Boolean

        Dim Comando As OleDbCommand
        Dim Reader As OleDbDataReader
        Dim EsisteDescrizione As Boolean
        Comando = New OleDbCommand

        EsisteDescrizione = False

        g_Comando = "Select Indice, Descrizione from TabellaAutomezziAziendali where Descrizione = ? "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.Parameters.AddWithValue("?", DescrizioneTMP)
        Reader = Comando.ExecuteReader

        If Reader.HasRows Then

            Reader.Read()

            If Reader("Indice") <> IndiceTMP Then

                EsisteDescrizione = True

                MsgBox("Attenzione descrizione già esistente, impossibile memorizzare!", vbCritical)

                If MsgBox("Caricare la scheda automezzo di: " & Reader("Descrizione") & "?", vbYesNo + MsgBoxStyle.Question) = vbYes Then

                    Indice.Text = Reader("Indice")

                    Reader.Close()

                    CaricaDatiAutomezzo("Indice")

                    Return EsisteDescrizione

                End If

            End If

        End If

        Reader.Close()

        Return EsisteDescrizione

    End Function

    Private Sub Salva_Click(sender As Object, e As EventArgs) Handles Salva.Click

        Dim Comando As OleDbCommand
        Dim Reader As OleDbDataReader
        Comando = New OleDbCommand
        Dim Inserimento As Boolean

        ' Code, description and plate are mandatory; blank or whitespace-only values stop the save
        ' and move focus to the field.
        If Trim(Codice.Text) = "" Then

            MsgBox("Valorizzare il codice dell'automezzo!", MsgBoxStyle.Critical)

            Codice.Focus()

            Exit Sub

        End If

        If Trim(Descrizione.Text) = "" Then

            MsgBox("Valorizzare la descrizione dell'automezzo!", MsgBoxStyle.Critical)

            Descrizione.Focus()

            Exit Sub

        End If

        If Trim(Targa.Text) = "" Then

            MsgBox("Valorizzare la targa dell'automezzo!", MsgBoxStyle.Critical)

            Targa.Focus()

            Exit Sub

        End If


        ' An empty registration date is allowed and is stored as NULL below.
        If DataImmatricolazione.Text <> "" Then
            If Not IsDateCris(DataImmatricolazione.Text) Then

                MsgBox("Formato data immatricolazione non corretta!", vbCritical)
                DataImmatricolazione.Focus()

                Exit Sub

            End If
        End If

        ' Checked in the order code, description, plate; each may load a different card, in which
        ' case the save is abandoned.
        If EsistenzaCodice(Val(Indice.Text), Codice.Text) Then Exit Sub

        If EsistenzaDescrizioneAutomezzo(Val(Indice.Text), Descrizione.Text) Then Exit Sub

        If EsistenzaTargaAutomezzo(Val(Indice.Text), Targa.Text) Then Exit Sub

        ' Only edits of an existing card ask for confirmation, and NoMSGConfermaOperazione skips
        ' the question.
        If Val(Indice.Text) <> 0 Then

            If Not NoMSGConfermaOperazione Then

                If MsgBox("Attenzione salvare le modifiche apportate alla scheda automezzo?", vbYesNo + MsgBoxStyle.Question) = vbNo Then Exit Sub

            End If

        End If

        ' UPDATE or INSERT depends on whether a row with this key exists, so a nonzero Indice
        ' whose row is gone is inserted as a new card.
        g_Comando = "Select Indice from TabellaAutomezziAziendali where indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader

        If Reader.HasRows Then

            g_Comando = "UPDATE TabellaAutomezziAziendali SET "
            ' Boolean.GetHashCode returns 1 for True and 0 for False, so the check boxes are
            ' written as 1/0.
            g_Comando = g_Comando & "Attivo = " & Attivo.Checked.GetHashCode & ", "
            ' OleDb parameters are positional, so the AddWithValue calls below must follow the
            ' question marks: Codice, Tipologia, Descrizione, Targa, NumeroTelaio, Note.
            g_Comando = g_Comando & "Codice = ?, "
            g_Comando = g_Comando & "Tipologia = ?, "
            g_Comando = g_Comando & "Descrizione = ?, "
            g_Comando = g_Comando & "Targa = ?, "
            g_Comando = g_Comando & "NumeroTelaio = ?, "
            If IsDateCris(DataImmatricolazione.Text) Then
                ' Dates are written as quoted text produced by DateValue, so their format follows
                ' the current culture settings.
                g_Comando = g_Comando & "DataImmatricolazione = '" & DateValue(DataImmatricolazione.Text) & "', "
            Else
                g_Comando = g_Comando & "DataImmatricolazione = NULL, "
            End If
            g_Comando = g_Comando & "[Note] = ?, "

            g_Comando = g_Comando & "ScadenzaAssicurazione = '" & DateValue(ScadenzaAssicurazione.Value) & "', "
            ' Tax and inspection deadlines keep only month and year: a picker value in month 3
            ' becomes "01/3/" plus the year, i.e. the first day of that month.
            g_Comando = g_Comando & "ScadenzaBollo = '" & DateValue("01/" & ScadenzaBollo.Value.Month & "/" & ScadenzaBollo.Value.Year) & "', "
            g_Comando = g_Comando & "ScadenzaRevisione = '" & DateValue("01/" & ScadenzaRevisione.Value.Month & "/" & ScadenzaRevisione.Value.Year) & "', "

            g_Comando = g_Comando & "AbilitaScadenzaAssicurazione = " & AbilitaScadenzaAssicurazione.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "AbilitaScadenzaBollo = " & AbilitaScadenzaBollo.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "AbilitaScadenzaRevisione = " & AbilitaScadenzaRevisione.Checked.GetHashCode & " "

            g_Comando = g_Comando & " WHERE indice = " & Val(Indice.Text) & " "
            Inserimento = False

            Comando.Parameters.AddWithValue("?", Trim(Codice.Text))
            Comando.Parameters.AddWithValue("?", Trim(Tipologia.Text))
            Comando.Parameters.AddWithValue("?", Trim(Descrizione.Text))
            Comando.Parameters.AddWithValue("?", Trim(Targa.Text))
            Comando.Parameters.AddWithValue("?", Trim(NumeroTelaio.Text))
            Comando.Parameters.AddWithValue("?", Note.Text)

        Else

            g_Comando = "INSERT INTO TabellaAutomezziAziendali (Attivo, Codice, Tipologia, Descrizione, Targa, NumeroTelaio, DataImmatricolazione, [Note], ScadenzaAssicurazione, ScadenzaBollo, ScadenzaRevisione, AbilitaScadenzaAssicurazione, AbilitaScadenzaBollo, AbilitaScadenzaRevisione) "

            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Attivo.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            g_Comando = g_Comando & "?, "
            If IsDateCris(DataImmatricolazione.Text) Then
                g_Comando = g_Comando & "'" & DateValue(DataImmatricolazione.Text) & "', "
            Else
                g_Comando = g_Comando & "NULL, "
            End If
            g_Comando = g_Comando & "?, "

            g_Comando = g_Comando & "'" & DateValue(ScadenzaAssicurazione.Value) & "', "
            g_Comando = g_Comando & "'" & DateValue("01/" & ScadenzaBollo.Value.Month & "/" & ScadenzaBollo.Value.Year) & "', "
            g_Comando = g_Comando & "'" & DateValue("01/" & ScadenzaRevisione.Value.Month & "/" & ScadenzaRevisione.Value.Year) & "', "

            g_Comando = g_Comando & "" & AbilitaScadenzaAssicurazione.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & AbilitaScadenzaBollo.Checked.GetHashCode & ", "
            g_Comando = g_Comando & "" & AbilitaScadenzaRevisione.Checked.GetHashCode & " "

            g_Comando = g_Comando & ") "
            Inserimento = True

            Comando.Parameters.AddWithValue("?", Trim(Codice.Text))
            Comando.Parameters.AddWithValue("?", Trim(Tipologia.Text))
            Comando.Parameters.AddWithValue("?", Trim(Descrizione.Text))
            Comando.Parameters.AddWithValue("?", Trim(Targa.Text))
            Comando.Parameters.AddWithValue("?", Trim(NumeroTelaio.Text))
            Comando.Parameters.AddWithValue("?", Note.Text)

        End If

        ' The existence reader is closed before the write runs on the same connection.
        Reader.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        ' Parameters are cleared so the same command can run the parameterless identity query
        ' afterwards.
        Comando.Parameters.Clear()
        Comando.Dispose()

        If Inserimento Then
            ' The new card's Indice is read back as the last value generated on this connection.
            g_Comando = "Select @@IDENTITY"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Reader = Comando.ExecuteReader
            If Reader.HasRows Then
                Reader.Read()
                Indice.Text = Reader(0)
            End If
            Reader.Close()
        End If

        ' Stored after the identity read-back so a new card saves its Km/Ore label under its real
        ' key rather than under 0.
        ScriviVarString("F_SchedaAutomezzo_LabelKmOre_" & Val(Indice.Text), LabelKmOre.Text)

        If g_DisabilitaLogOperazioni = False Then
            If Inserimento Then
                ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Creazione scheda automezzo aziendale (" & Codice.Text & " - " & Descrizione.Text & " - " & Targa.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Modifica scheda automezzo aziendale (" & Codice.Text & " - " & Descrizione.Text & " - " & Targa.Text & ")", False)
            End If
        End If

        ' Reloads the description list so it includes the saved card, then recalculates the last
        ' inspection date.
        CaricaDescrizione()
        CalcolaDataUltimaRevisione()

        Descrizione.Focus()
        RegistrazioneCompletata = True
        ' Marks the form as saved and clean; the TextChanged handlers set Modificato again on the
        ' next edit.
        Modificato = False

        ' Errors in the start-form tab check are ignored so they cannot interrupt a save that has
        ' already been written.
        On Error Resume Next
        If F_PrimoAvvio.PanelInfo.TabPages.Contains(F_PrimoAvvio.PanelInfo.TabPages("TabPageAutomezzi")) Then
            AggiornareContenutiGroupBoxInfoAvvio = True
        End If
        On Error GoTo 0

        ' Modal confirmation dialog shown after the save.
        F_MsgBox.ShowDialog()

    End Sub

    Private Sub Codice_Click(sender As Object, e As EventArgs) Handles Codice.Click

        ' Click and GotFocus extend the selection over the whole code so typing replaces it.
        Codice.SelectionLength = Codice.TextLength

    End Sub

    Private Sub Codice_GotFocus(sender As Object, e As EventArgs) Handles Codice.GotFocus

        Codice.SelectionLength = Codice.TextLength

    End Sub

    Private Sub Codice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Codice.KeyPress

        ' Enter (13) in Codice tries to load a card by code when no card is open, then jumps to
        ' the registration date; marking it handled keeps the key from being processed further.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13S Then

            If Val(Indice.Text) = 0 Then
                CaricaDatiAutomezzo("Codice")
            End If

            DataImmatricolazione.Focus()
        End If
        e.Handled = (KeyAscii = 13)
    End Sub

    Private Sub Codice_TextChanged(sender As Object, e As EventArgs) Handles Codice.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Enter moves Tipologia on to NumeroTelaio; the Enter order is Targa, Descrizione, Tipologia,
    ''' NumeroTelaio.
    ''' </summary>
    Private Sub Tipologia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Tipologia.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13S Then
            NumeroTelaio.Focus()
        End If
        e.Handled = (KeyAscii = 13)
    End Sub

    Private Sub Tipologia_TextChanged(sender As Object, e As EventArgs) Handles Tipologia.TextChanged
        Modificato = True
    End Sub

    Private Sub Descrizione_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Descrizione.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13S Then
            Tipologia.Focus()
        End If
        e.Handled = (KeyAscii = 13)
    End Sub

    Private Sub Targa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Targa.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13S Then

            ' Like Codice, Enter on a new card tries to load an existing card by plate before
            ' moving on.
            If Val(Indice.Text) = 0 Then
                CaricaDatiAutomezzo("Targa")
            End If

            Descrizione.Focus()
        End If
        e.Handled = (KeyAscii = 13)
    End Sub

    ''' <summary>
    ''' Tracks edits to Descrizione despite the handler's name.
    ''' </summary>
    Private Sub RagioneSociale_TextChanged(sender As Object, e As EventArgs) Handles Descrizione.TextChanged
        Modificato = True
    End Sub

    Private Sub NumeroTelaio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NumeroTelaio.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' Enter is swallowed in NumeroTelaio without moving focus.
        e.Handled = (KeyAscii = 13)
    End Sub


    Private Sub NumeroTelaio_TextChanged(sender As Object, e As EventArgs) Handles NumeroTelaio.TextChanged
        Modificato = True
    End Sub


    Private Sub Targa_LostFocus(sender As Object, e As EventArgs) Handles Targa.LostFocus
        ' Plates are upper-cased when leaving the field, before the plate uniqueness check in
        ' Salva_Click.
        Targa.Text = UCase(Targa.Text)
    End Sub


    Private Sub Targa_TextChanged(sender As Object, e As EventArgs) Handles Targa.TextChanged
        Modificato = True
    End Sub

    Private Sub DataImmatricolazione_TextChanged(sender As Object, e As EventArgs) Handles DataImmatricolazione.TextChanged
        Modificato = True
    End Sub

    Private Sub Note_TextChanged(sender As Object, e As EventArgs) Handles Note.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Loads the card picked in the Descrizione list; the Indice combo holds the keys at the same
    ''' positions as the descriptions.
    ''' </summary>
    Private Sub Descrizione_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Descrizione.SelectedIndexChanged

        ' With no selection (index -1) the Items lookup fails, and On Error Resume Next skips it.
        On Error Resume Next

        If FareSelectionChangeDescrizione Then Exit Sub
        FareSelectionChangeDescrizione = False

        Indice.Text = Indice.Items(Descrizione.SelectedIndex)

        ' A zero key clears the form before the load.
        If Val(Indice.Text) = 0 Then
            PulisciCampi()
            Codice.Text = ""
        End If

        Me.Cursor = Cursors.WaitCursor
        CaricaDatiAutomezzo("Indice")
        Me.Cursor = Cursors.Default

        ' Only for a cloud archive without local SQL, the combo's style is switched to Simple and
        ' back, with queued messages processed in between.
        If g_ArchivioinCloud And Not g_ArchivioSQLLocale Then
            Descrizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
            Windows.Forms.Application.DoEvents()
            Descrizione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        End If

        On Error GoTo 0


    End Sub


End Class
