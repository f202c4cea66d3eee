' Runs the service-sheet form's delete, new and next/previous buttons, writes the appointment for
' an intervention sheet, and fills address fields from a separate municipalities database. Delete
' and navigation run SQL through the shared g_Comando string on ConnessioneDB, which the code
' expects to be already open. The lookups open ConnessioneDBCOMUNI on each call and close it at
' the end. The lookups fill the ComuniTrovati list and the *Trovato labels, the double-click
' handler copies the chosen values into the address fields, and ChiudiCampiRiceraComuni hides and
' empties the popup again. The Modificato flag guards each action that would replace the form
' contents, through VerificaModificato.
Imports System.Data.OleDb

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes in a fixed order: the header, then its rows, then either the linked appointment or
    ''' the online repair status. Next come the stock movements, each followed by a balance update,
    ''' then the attachments. Only after that are the log written and the form cleared.
    ''' </summary>
    Private Sub CancellaSchedaAssistenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaSchedaAssistenza.Click

        Dim Sql As New OleDbCommand
        Dim Sql1 As OleDbCommand
        Dim CodArticolo As String
        Dim CodMag As String
        Dim Indice As Long

        ' Val gives 0 for empty or non-numeric text, so a sheet that was never saved has nothing
        ' to delete.
        If Val(Me.Indice.Text) = 0 Then
            MsgBox("Nessuna scheda di assistenza da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Attenzione, cancellare:" & vbCrLf & Me.TipoSchedaAssistenza.Text & " N° " & Me.NumeroSchedaAssistenza.Text & " del " & Me.DataSchedaAssistenza.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        g_Comando = "DELETE FROM TabellaSchedaAssistenza WHERE indice = " & Val(Me.Indice.Text) & " "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDB
        Sql.ExecuteNonQuery()
        Sql.Dispose()

        g_Comando = "DELETE from TabellaRigheSchedaAssistenza where IndiceSchedaAssistenza = " & Val(Me.Indice.Text) & " "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDB
        Sql.ExecuteNonQuery()
        Sql.Dispose()

        ' Sheets with code INT are interventions whose appointment is keyed by IndiceIntervento.
        ' The flag on F_PrimoAvvio asks that form to check today's appointments again when it is
        ' activated.
        If Me.CodiceSchedaAssistenza.Text = "INT" Then
            g_Comando = "DELETE FROM TabellaAppuntamenti WHERE IndiceIntervento = " & Val(Me.Indice.Text) & " "
            Sql.CommandText = g_Comando
            Sql.Connection = ConnessioneDB
            Sql.ExecuteNonQuery()
            Sql.Dispose()
            F_PrimoAvvio.EseguiControlloPresenzaAppuntamentoOdiernoInActivated = True
        Else
            CancellaStatoRiparazioneOnLine()
        End If

        Dim MovimentiArticoli As OleDb.OleDbDataReader

        Sql1 = New OleDbCommand

        ' A movement belongs to this sheet only when both the document index and the document code
        ' match.
        g_Comando = "SELECT Indice, Codice, CodiceMagazzino from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Me.Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'"
        Sql.CommandText = g_Comando

        Sql.Connection = ConnessioneDB
        MovimentiArticoli = Sql.ExecuteReader

        If MovimentiArticoli.HasRows Then

            ' Each movement is deleted by its own Indice through Sql1 while the reader on Sql
            ' stays open. AggiornaSaldoArticolo then recalculates that article's balance in that
            ' warehouse, so an article with three movements is recalculated three times. DoEvents
            ' keeps the window repainting during long loops.
            While MovimentiArticoli.Read
                Indice = MovimentiArticoli.Item("Indice")

                CodArticolo = MovimentiArticoli.Item("Codice")
                CodMag = MovimentiArticoli.Item("CodiceMagazzino")

                Sql1.CommandText = "DELETE from TabellaMovimentiArticoli where Indice = " & Val(Indice) & " "
                Sql1.Connection = ConnessioneDB
                Sql1.ExecuteNonQuery()
                Sql1.Dispose()

                AggiornaSaldoArticolo(CodArticolo, CodMag)
                Application.DoEvents()
            End While
        End If
        MovimentiArticoli.Close()

        ' Attachments are removed after the database rows, while Me.Indice still holds the deleted
        ' sheet's index.
        CancellaAllegati()

        SchedaCancellata = True

        If g_DisabilitaLogOperazioni = False Then
            ' The log text reads the type, number and date fields, so it must be written before
            ' PulisciCampi empties them.
            ScriviLog(g_Utente, My.Computer.Name, CStr(Date.Now), "Cancellazione scheda assistenza (" & TipoSchedaAssistenza.Text & " n° " & NumeroSchedaAssistenza.Text & " n° " & DataSchedaAssistenza.Text & ")", False)
        End If

        PulisciCampi()

        ' Marks the calendar as changed so that, when it is open, it can reflect the removed
        ' appointment.
        If F_CalendarioAppuntamenti.Visible = True Then F_CalendarioAppuntamenti.AppuntamentoCreatoModificato = True
        F_MsgBox.ShowDialog()
        ' Reset after the fields are cleared, so the emptied form does not count as unsaved
        ' changes.
        Modificato = False

    End Sub

    ''' <summary>
    ''' Starts a blank sheet. If VerificaModificato returns False, the current unsaved sheet is kept
    ''' and nothing is cleared.
    ''' </summary>
    Private Sub NuovoSchedaAssistenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoSchedaAssistenza.Click

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        PulisciCampi()
        ProponiNumeroSchedaAssistenza()

        ' When automatic codes are enabled, the customer code is proposed at once instead of being
        ' typed.
        If g_ProponiCodiceAnagraficaAutomaticamente = True Then Me.CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
        Me.InfoRighe.Text = ""

        Modificato = False

    End Sub

    ''' <summary>
    ''' Moves to the next sheet with the same CodiceSchedaAssistenza in the same year as the current
    ''' date. For example, at number 5 of 2023, if any higher number exists, the number becomes 6.
    ''' Sheet 6 is loaded if present, otherwise the form is cleared and shows an empty number 6. If
    ''' nothing higher exists, the lowest-numbered sheet of 2024 is loaded, and if 2024 has none the
    ''' form stays as it is.
    ''' </summary>
    Private Sub Avanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Avanti.Click

        Dim SqlAssistenza As New OleDbCommand
        Dim d_rdrAssistenza As OleDbDataReader
        Dim d_rdrAssistenza1 As OleDbDataReader
        Dim d_rdrAssistenza2 As OleDbDataReader
        Dim NumeroProssimo As Long

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' DateValue needs DataSchedaAssistenza to hold a valid date, since the year filter is
        ' computed from it.
        g_Comando = " select Indice from TabellaSchedaAssistenza where numeroSchedaAssistenza > " & Val(Me.NumeroSchedaAssistenza.Text) & " " & _
                    " and CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                    " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) & _
                    " order by numeroSchedaAssistenza "

        SqlAssistenza.CommandText = g_Comando
        SqlAssistenza.Connection = ConnessioneDB

        d_rdrAssistenza = SqlAssistenza.ExecuteReader
        If d_rdrAssistenza.HasRows = True Then

            ' The reader must be closed before SqlAssistenza runs another query on the same
            ' connection.
            d_rdrAssistenza.Close()
            ' The number advances by exactly one, not to the next existing number, so gaps in the
            ' numbering are visited as blank sheets.
            Me.NumeroSchedaAssistenza.Text = Val(Me.NumeroSchedaAssistenza.Text) + 1

            ' Saved because PulisciCampi below would empty the number field.
            NumeroProssimo = Val(Me.NumeroSchedaAssistenza.Text)

            g_Comando = " select Indice from TabellaSchedaAssistenza where numeroSchedaAssistenza = " & Val(Me.NumeroSchedaAssistenza.Text) & " " & _
                        " and CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                        " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) & " " & _
                        ""

            SqlAssistenza.CommandText = g_Comando
            SqlAssistenza.Connection = ConnessioneDB

            d_rdrAssistenza1 = SqlAssistenza.ExecuteReader
            If d_rdrAssistenza1.HasRows = True Then
                d_rdrAssistenza1.Read()
                PulisciCampi()
                Me.Indice.Text = d_rdrAssistenza1.Item("Indice")
                ' CaricaSchedaAssistenza loads by Me.Indice, which is why the index is set after
                ' clearing and before loading.
                CaricaSchedaAssistenza()
            Else
                PulisciCampi()
                Me.NumeroSchedaAssistenza.Text = NumeroProssimo
            End If

            d_rdrAssistenza1.Close()
        Else

            d_rdrAssistenza.Close()
            ' This first query only tests whether the following year has any sheet of this code.
            ' The same filter is repeated below with ordering to fetch one.
            g_Comando = " select Indice from TabellaSchedaAssistenza where CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                        " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) + 1 & _
                        " "

            SqlAssistenza.CommandText = g_Comando
            SqlAssistenza.Connection = ConnessioneDB

            d_rdrAssistenza2 = SqlAssistenza.ExecuteReader
            If d_rdrAssistenza2.HasRows = True Then
                d_rdrAssistenza2.Close()
                ' Ascending order puts the lowest number of the next year first, and only that
                ' first row is read.
                g_Comando = " select Indice from TabellaSchedaAssistenza where CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                            " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) + 1 & _
                            " order by numeroSchedaAssistenza"

                SqlAssistenza.CommandText = g_Comando
                SqlAssistenza.Connection = ConnessioneDB

                Dim d_rdrAssistenza3 As OleDbDataReader = SqlAssistenza.ExecuteReader
                If d_rdrAssistenza3.HasRows Then
                    d_rdrAssistenza3.Read()
                    PulisciCampi()
                    Me.Indice.Text = d_rdrAssistenza3.Item("Indice")
                    CaricaSchedaAssistenza()
                End If
                d_rdrAssistenza3.Close()
            Else
                d_rdrAssistenza2.Close()
            End If

        End If

        Me.Cursor = Cursors.Default
        Modificato = False

    End Sub

    ''' <summary>
    ''' Mirrors Avanti in the opposite direction. For example, at number 1 of 2023 nothing lower
    ''' exists, so the highest-numbered sheet of 2022 is loaded. From number 7, the form moves to
    ''' number 6, or to an empty 6 if that number is missing.
    ''' </summary>
    Private Sub Indietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indietro.Click

        Dim SqlAssistenza As New OleDbCommand
        Dim d_rdrAssistenza As OleDbDataReader
        Dim d_rdrAssistenza1 As OleDbDataReader
        Dim d_rdrAssistenza2 As OleDbDataReader
        Dim NumeroProssimo As Long

        If Modificato = True Then
            If VerificaModificato() = False Then Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        g_Comando = " select Indice from TabellaSchedaAssistenza where numeroSchedaAssistenza < " & Val(Me.NumeroSchedaAssistenza.Text) & " " & _
              " and CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
              " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) & _
              " order by numeroSchedaAssistenza "
        SqlAssistenza.CommandText = g_Comando
        SqlAssistenza.Connection = ConnessioneDB

        d_rdrAssistenza = SqlAssistenza.ExecuteReader
        If d_rdrAssistenza.HasRows = True Then

            d_rdrAssistenza.Close()
            ' Steps back by exactly one. As with Avanti, a missing number shows as a cleared form
            ' carrying that number.
            Me.NumeroSchedaAssistenza.Text = Val(Me.NumeroSchedaAssistenza.Text) - 1

            NumeroProssimo = Val(Me.NumeroSchedaAssistenza.Text)

            g_Comando = " select Indice from TabellaSchedaAssistenza where numeroSchedaAssistenza = " & Val(Me.NumeroSchedaAssistenza.Text) & " " & _
                        " and CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                        " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) & " " & _
                        ""

            SqlAssistenza.CommandText = g_Comando
            SqlAssistenza.Connection = ConnessioneDB

            d_rdrAssistenza1 = SqlAssistenza.ExecuteReader
            If d_rdrAssistenza1.HasRows = True Then
                d_rdrAssistenza1.Read()
                PulisciCampi()
                Me.Indice.Text = d_rdrAssistenza1.Item("Indice")
                CaricaSchedaAssistenza()
            Else
                PulisciCampi()
                Me.NumeroSchedaAssistenza.Text = NumeroProssimo
            End If

            d_rdrAssistenza1.Close()
        Else

            d_rdrAssistenza.Close()
            g_Comando = " select Indice from TabellaSchedaAssistenza where CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                        " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) - 1 & _
                        " "

            SqlAssistenza.CommandText = g_Comando
            SqlAssistenza.Connection = ConnessioneDB

            d_rdrAssistenza2 = SqlAssistenza.ExecuteReader
            If d_rdrAssistenza2.HasRows = True Then
                d_rdrAssistenza2.Close()
                ' Descending order makes the first row read the last sheet of the previous year.
                g_Comando = " select Indice from TabellaSchedaAssistenza where CodiceSchedaAssistenza = '" & ConvertiInStringa(Me.CodiceSchedaAssistenza.Text) & "'" & _
                            " and year(dataSchedaAssistenza) = " & Year(DateValue(Me.DataSchedaAssistenza.Text)) - 1 & _
                            " order by numeroSchedaAssistenza desc"

                SqlAssistenza.CommandText = g_Comando
                SqlAssistenza.Connection = ConnessioneDB

                Dim d_rdrAssistenza3 As OleDbDataReader = SqlAssistenza.ExecuteReader
                If d_rdrAssistenza3.HasRows Then
                    d_rdrAssistenza3.Read()
                    PulisciCampi()
                    Me.Indice.Text = d_rdrAssistenza3.Item("Indice")
                    CaricaSchedaAssistenza()
                End If
                d_rdrAssistenza3.Close()
            Else
                d_rdrAssistenza2.Close()
            End If

        End If

        Me.Cursor = Cursors.Default
        Modificato = False

    End Sub

    ''' <summary>
    ''' Replaces the appointment tied to this intervention. The delete by IndiceIntervento runs
    ''' first, so saving again leaves one appointment, not duplicates.
    ''' </summary>
    Public Sub CreaAppuntamento()

        Dim Sql As New OleDbCommand
        Dim DataOraAppuntamento As DateTime

        ' The time text is appended to the date format pattern. A date of 15 March 2024 with
        ' OraIntervento 09:30 gives 2024-03-15T09:30, which Convert.ToDateTime then parses, so the
        ' time must be text it can read.
        DataOraAppuntamento = Convert.ToDateTime(Format(DateValue(DataInterventoRiparazione.Value), "yyyy-MM-ddT" & OraIntervento.Text))

        '1) Cancello l'eventuale appuntamento per l'intervento.
        g_Comando = "DELETE FROM TabellaAppuntamenti WHERE IndiceIntervento = " & Val(Me.Indice.Text) & " "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDB
        Sql.ExecuteNonQuery()
        Sql.Dispose()

        '2) Inserisco il nuovo appuntamento.

        g_Comando = "INSERT INTO TabellaAppuntamenti " & _
                    "(DataCompleta, Data, Ora, Durata, Tipologia, Gruppo, Riferimento, " & _
                    "IndiceAnagrafica, Codice, RagioneSociale, " & _
                    "TelefonoCasa, TelefonoUfficio, CellularePrivato, CellulareUfficio, Email, " & _
                    "Descrizione, Annotazioni, " & _
                    "Tipo, IndiceIntervento, ZonaDestinazione) "

        g_Comando = g_Comando & "VALUES ("

        ' DataCompleta and Ora both receive the full date and time. Data receives only the date.
        ' All three are turned into text by string concatenation, using the current culture's
        ' format.
        g_Comando = g_Comando & "'" & DataOraAppuntamento & "', "
        g_Comando = g_Comando & "'" & DateValue(DataInterventoRiparazione.Value) & "', "
        g_Comando = g_Comando & "'" & DataOraAppuntamento & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(DurataIntervento.Text) & "', "
        ' Tipologia and Gruppo are left empty, and Riferimento receives the person assigned to the
        ' job.
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(Incaricato.Text) & "', "
        g_Comando = g_Comando & "" & Val(IndiceAnagrafica.Text) & ", "
        g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
        ' The two home and office phones, the two mobiles and the email are written empty. The
        ' destination details go into Annotazioni instead.
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(InterventoRiparazioneRichiesta.Text) & "', "
        ' Builds one line such as "c/o Name Street - 00100 Town (XX) Tel. 123" from the
        ' destination fields. Empty fields still leave their separators in place.
        g_Comando = g_Comando & "'c/o " & ConvertiInStringa(RagioneSocialeDestinazione.Text) & " " & ConvertiInStringa(IndirizzoDestinazione.Text) & " - " & ConvertiInStringa(CapDestinazione.Text) & " " & ConvertiInStringa(ComuneDestinazione.Text) & " (" & ConvertiInStringa(ProvinciaDestinazione.Text) & ") Tel. " & ConvertiInStringa(TelefonoDestinazione.Text) & "', "
        g_Comando = g_Comando & "'Intervento', "
        ' The sheet's index is the key that the DELETE above and the sheet deletion both match on.
        g_Comando = g_Comando & "'" & Val(Me.Indice.Text) & "', "
        g_Comando = g_Comando & "'" & ConvertiInStringa(ZonaDestinazione.Text) & "'"

        g_Comando = g_Comando & ")"

        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDB
        Sql.ExecuteNonQuery()
        Sql.Dispose()

    End Sub

    ''' <summary>
    ''' Counts the postal-code matches first and uses the count to choose the display. With 0
    ''' matches the popup is hidden. With more than one, the municipality names are listed for a
    ''' choice. With exactly one, the municipality, province and postal code are shown directly in
    ''' the labels.
    ''' </summary>
    Public Sub TrovaComuniDaCap()

        Dim Sql As New OleDbCommand
        Dim d_reader As OleDbDataReader
        Dim Conteggio As Integer

        Me.ComuniTrovati.Items.Clear()

        ' The connection is opened on each call and closed at the end, so it must be closed when
        ' the method starts.
        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Cap = '" & ConvertiInStringa(Me.Cap.Text) & "' "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDBCOMUNI

        Conteggio = Sql.ExecuteScalar

        g_Comando = "Select * FROM Comuni where Cap = '" & ConvertiInStringa(Me.Cap.Text) & "' order by comune "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDBCOMUNI

        ' The reader is opened even when the count is 0, and it is closed at the bottom in every
        ' case.
        d_reader = Sql.ExecuteReader

        If Conteggio = 0 Then

            ChiudiCampiRiceraComuni()

        ElseIf Conteggio > 1 Then
            ' Every row has the same postal code, so only the names differ in the list. The
            ' province label keeps the value of the last row read.
            While d_reader.Read
                Me.ComuniTrovati.Items.Add(d_reader.Item("Comune"))
                Me.CapTrovato.Text = d_reader.Item("Cap")
                Me.ProvinciaTrovata.Text = d_reader.Item("Provincia")
                Me.ComuneTrovato.Visible = False
                Me.ProvinciaTrovata.Visible = True
                Me.CapTrovato.Visible = True
                Me.ComuniTrovati.Visible = True
                Me.ComuniTrovati.Focus()
            End While
        Else
            d_reader.Read()
            Me.CapTrovato.Text = d_reader.Item("Cap")
            Me.ComuneTrovato.Text = d_reader.Item("Comune")
            Me.ProvinciaTrovata.Text = d_reader.Item("Provincia")

            Me.ComuneTrovato.Visible = True
            Me.ProvinciaTrovata.Visible = True
            Me.CapTrovato.Visible = True
            Me.ComuniTrovati.Visible = False
        End If
        d_reader.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Same flow as TrovaComuniDaCap, but the filter is the province field.
    ''' </summary>
    Public Sub TrovaComuniDaProvincia()

        Dim Sql As New OleDbCommand
        Dim d_reader As OleDbDataReader
        Dim Conteggio As Integer

        Me.ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select count(*) FROM Comuni where Provincia = '" & ConvertiInStringa(Me.Provincia.Text) & "' "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDBCOMUNI

        Conteggio = Sql.ExecuteScalar

        g_Comando = "Select * FROM Comuni where Provincia = '" & ConvertiInStringa(Me.Provincia.Text) & "' order by Comune "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDBCOMUNI

        d_reader = Sql.ExecuteReader

        If Conteggio = 0 Then

            ChiudiCampiRiceraComuni()

        ElseIf Conteggio > 1 Then
            ' Municipalities in one province have different postal codes, so CapTrovato is
            ' emptied. On double click, that empty value makes TrovaCapDaComune fetch the postal
            ' code of the chosen name.
            Me.CapTrovato.Text = ""
            While d_reader.Read
                Me.ComuniTrovati.Items.Add(d_reader.Item("Comune"))
                Me.ProvinciaTrovata.Text = d_reader.Item("Provincia")
                Me.ComuneTrovato.Visible = False
                Me.ProvinciaTrovata.Visible = True
                Me.ComuniTrovati.Visible = True
                Me.ComuniTrovati.Focus()
            End While
        Else
            d_reader.Read()
            Me.ComuneTrovato.Text = d_reader.Item("Comune")
            Me.ProvinciaTrovata.Text = d_reader.Item("Provincia")
            Me.ComuneTrovato.Visible = True
            Me.ProvinciaTrovata.Visible = True
            Me.CapTrovato.Visible = True
            Me.ComuniTrovati.Visible = False
        End If
        d_reader.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    ''' <summary>
    ''' Fills Cap from the first row matching the municipality name. With no match Cap is left as it
    ''' was. Without ordering, a name with several postal codes gets whichever row the database
    ''' returns first.
    ''' </summary>
    Public Sub TrovaCapDaComune()

        Dim Sql As New OleDbCommand
        Dim d_reader As OleDbDataReader

        Me.ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = "Select Cap FROM Comuni where Comune = '" & ConvertiInStringa(Me.Comune.Text) & "' "
        Sql.CommandText = g_Comando
        Sql.Connection = ConnessioneDBCOMUNI

        d_reader = Sql.ExecuteReader

        If d_reader.HasRows Then
            d_reader.Read()
            Me.Cap.Text = d_reader.Item("Cap")
        End If

        d_reader.Close()
        ConnessioneDBCOMUNI.Close()

    End Sub

    Private Sub Cap_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cap.KeyUp

        ' The lookup runs on every key release, but only while Comune is empty, so a municipality
        ' already chosen is not overwritten.
        If Me.Comune.Text = "" Then TrovaComuniDaCap()

    End Sub

    ''' <summary>
    ''' Hides the four popup controls and empties their text, so old results do not show at the next
    ''' lookup.
    ''' </summary>
    Public Sub ChiudiCampiRiceraComuni()

        Me.ComuneTrovato.Visible = False
        Me.ProvinciaTrovata.Visible = False
        Me.CapTrovato.Visible = False
        Me.ComuniTrovati.Visible = False
        Me.ComuneTrovato.Text = ""
        Me.ProvinciaTrovata.Text = ""
        Me.CapTrovato.Text = ""
        Me.ComuniTrovati.Text = ""

    End Sub

    ''' <summary>
    ''' Copies the chosen municipality and the found postal code and province into the address
    ''' fields. Focus then moves to Stato, the next field.
    ''' </summary>
    Private Sub ComuniTrovati_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuniTrovati.DoubleClick

        If Me.ComuniTrovati.SelectedItems.Count > 0 Then
            Me.Cap.Text = Me.CapTrovato.Text
            Me.Comune.Text = Me.ComuniTrovati.SelectedItem.ToString
            Me.Provincia.Text = Me.ProvinciaTrovata.Text
            ' After a province search CapTrovato is empty, so the postal code is looked up from
            ' the chosen name.
            If Me.Cap.Text = "" Then TrovaCapDaComune()
            ChiudiCampiRiceraComuni()
            Me.Stato.Focus()
        End If

    End Sub
End Class
