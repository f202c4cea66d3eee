Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closing is cancelled only when there are unsaved changes and VerificaModificato returns
    ''' False. Otherwise the form closes at once.
    ''' </summary>
    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the header first and then the rows. The checks come first, then the renumbering of a
    ''' new document, then an UPDATE or INSERT chosen by whether the key exists.
    ''' SalvaRigheSpostamenti is called only after Indice.Text holds the header's key.
    ''' </summary>
    Sub SalvaSpostamentoArticoli_Click(sender As System.Object, e As System.EventArgs) Handles SalvaSpostamentoArticoli.Click
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim Rs As OleDbDataReader
        Dim NuovoSpostamento As Boolean
        Dim RsInd As OleDbDataReader

        If ControllaCampi() = False Then Exit Sub

        If ControllaCorrettezzaDataRiferimento() = False Then Exit Sub

        ' A non-zero Indice means an already stored record is shown, so only an overwrite asks for
        ' confirmation. A new record, whose Indice is empty or 0, is saved without asking.
        If Val(Indice.Text) <> 0 Then
            If MsgBox("Attenzione salvare le modifiche apportate alla scheda visualizzata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
                Exit Sub
            End If
        End If

        ' Runs before the key lookup, so a new record is written with a number that no other
        ' record of the same code and year already uses.
        ControllaSeEsisteNumeroSpostamentoArticoli()

        ' The count is zeroed before the rows are saved, because the final message reads it after
        ' SalvaRigheSpostamenti has run.
        NumeroRigheNonInseribili = 0

        Cursor = Cursors.WaitCursor

        ProgressBarMenu.Maximum = GrigliaSpostamento.RowCount
        ProgressBarMenu.Value = 0

        ' Pairs with Semaforo("Verde") after the save. Both are called only when the archive is in
        ' the cloud.
        If g_ArchivioinCloud = True Then Semaforo("Rosso")

        ' The key lookup picks the statement. When no row has this Indice, as for a new record
        ' whose Indice is 0, the INSERT branch runs.
        g_Comando = "Select Indice from TabellaSpostamentoArticoli where indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            g_Comando = "UPDATE TabellaSpostamentoArticoli SET "
            g_Comando = g_Comando & "CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "TipoSpostamentoArticoli = '" & ConvertiInStringa(TipoSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "NumeroSpostamentoArticoli = " & Val(NumeroSpostamentoArticoli.Text) & ", "
            ' DateValue parses the typed text. The resulting date is concatenated into the SQL as
            ' text in the current culture's short date format.
            g_Comando = g_Comando & "DataSpostamentoArticoli = '" & DateValue(DataSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "DataRiferimentoSpostamentoArticoli = '" & DateValue(DataRiferimentoSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "Annotazioni = '" & ConvertiInStringa(Annotazioni.Text) & "', "
            g_Comando = g_Comando & "CodiceMagazzinoPartenza = '" & ConvertiInStringa(CodiceMagazzinoPartenza.Text) & "', "
            g_Comando = g_Comando & "CodiceMagazzinoArrivo = '" & ConvertiInStringa(CodiceMagazzinoArrivo.Text) & "' "
            g_Comando = g_Comando & "WHERE indice = " & Val(Indice.Text) & " "
            NuovoSpostamento = False
        Else
            ' The values below must follow the same order as this column list.
            g_Comando = "INSERT INTO TabellaSpostamentoArticoli (CodiceSpostamentoArticoli, TipoSpostamentoArticoli, NumeroSpostamentoArticoli, " & _
                        "DataSpostamentoArticoli, DataRiferimentoSpostamentoArticoli, Annotazioni, CodiceMagazzinoPartenza, CodiceMagazzinoArrivo) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "" & Val(NumeroSpostamentoArticoli.Text) & ", "
            g_Comando = g_Comando & "'" & DateValue(DataSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "'" & DateValue(DataRiferimentoSpostamentoArticoli.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Annotazioni.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzinoPartenza.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzinoArrivo.Text) & "' "
            g_Comando = g_Comando & ") "
            NuovoSpostamento = True
        End If

        ' The reader is closed before the same connection runs the UPDATE or INSERT.
        Rs.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' For a new record, @@IDENTITY gives the last identity value generated on this connection.
        ' Writing it into Indice.Text makes the next save of this form take the confirmation and
        ' UPDATE path.
        If NuovoSpostamento = True Then
            g_Comando = "Select @@IDENTITY AS Indice"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            RsInd = Comando.ExecuteReader
            If RsInd.HasRows Then
                RsInd.Read()
                Indice.Text = RsInd("Indice")
            End If

            RsInd.Close()
        End If

        ' The rows are saved only after the header exists and its key is known.
        SalvaRigheSpostamenti()

        ProgressBarMenu.Value = 0
        ProgressBarMenu.Refresh()

        RegistrazioneCompletata = True

        ' Cleared after a full save, so Close and New no longer prompt about unsaved changes.
        Modificato = False

        If g_ArchivioinCloud = True Then Semaforo("Verde")

        If g_DisabilitaLogOperazioni = False Then
            ' The log text tells a creation from a modification by NuovoSpostamento. It uses the
            ' number as it stands after any renumbering.
            If NuovoSpostamento = True Then
                Call ScriviLog(g_Utente, My.Computer.Name, Now, "Creazione scheda spostamento articoli (n° " & NumeroSpostamentoArticoli.Text & " del " & DataSpostamentoArticoli.Text & ")", False)
            Else
                Call ScriviLog(g_Utente, My.Computer.Name, Now, "Modifica scheda spostamento articoli (n° " & NumeroSpostamentoArticoli.Text & " del " & DataSpostamentoArticoli.Text & ")", False)
            End If
        End If

        Cursor = Cursors.Default

        ' The flag suppresses both messages. When rows were flagged, the warning shows their count
        ' instead of the normal confirmation.
        If g_NonvisualizzareMsgBoxConfermaRegistrazioneSpostamentoArticoli = False Then
            If NumeroRigheNonInseribili > 0 Then
                MsgBox("Registrazione avvenuta (rilevate incongruenze in " & NumeroRigheNonInseribili & " articoli)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Else
                F_MsgBox.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False and warns when any other record has a later reference date. For example, an
    ''' existing record dated 10 March blocks saving one dated 5 March. The comparison is strict, so
    ''' an equal date passes, and the current record is excluded by its Indice.
    ''' </summary>
    Function ControllaCorrettezzaDataRiferimento() As Boolean
        Dim Rs As OleDbDataReader
        Dim Comando As OleDbCommand = New OleDbCommand

        ControllaCorrettezzaDataRiferimento = True

        ' Quotes in the date text are doubled before it is embedded in datevalue(...).
        g_Comando = " select Indice from TabellaSpostamentoArticoli where indice <> " & Val(Indice.Text) & " and DataRiferimentoSpostamentoArticoli > datevalue('" & Replace(DataRiferimentoSpostamentoArticoli.Text, "'", "''") & "') "
        ' In the cloud archive the query is first passed through TraduciQueryPerSQL.
        If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            ControllaCorrettezzaDataRiferimento = False
            MsgBox("Attenzione, esiste uno o più schede di spostamento articoli con la data di riferimento maggiore, impossibile creare!", MsgBoxStyle.Critical)
        End If

        Rs.Close()
    End Function

    ''' <summary>
    ''' Renumbers a new record whose number is already taken for the same code and year. For
    ''' example, with numbers 1 to 12 stored and 7 typed, 7 is found, the highest is 12, and the
    ''' field becomes 13. A free number is left unchanged.
    ''' </summary>
    Sub ControllaSeEsisteNumeroSpostamentoArticoli()
        Dim Rs As OleDbDataReader
        Dim Rs1 As OleDbDataReader
        Dim Comando As OleDbCommand = New OleDbCommand

        ' Stored records keep their number, so only new ones are checked.
        If Val(Indice.Text) <> 0 Then Exit Sub

        g_Comando = "Select Indice FROM TabellaSpostamentoArticoli WHERE TabellaSpostamentoArticoli.CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and " & _
                    "year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) & " and " & _
                    "TabellaSpostamentoArticoli.numeroSpostamentoArticoli = " & Val(NumeroSpostamentoArticoli.Text) & ""

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Rs = Comando.ExecuteReader
        ' The typed number is unused for this code and year, so nothing changes.
        If Rs.HasRows = False Then
            Rs.Close()
            Exit Sub
        Else
            Rs.Close()

            ' Sorted descending, so the first row read holds the highest number for this code and
            ' year.
            g_Comando = "Select NumeroSpostamentoArticoli FROM TabellaSpostamentoArticoli WHERE TabellaSpostamentoArticoli.CodiceSpostamentoArticoli = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "' and " & _
                        "year(dataSpostamentoArticoli) = " & Year(DateValue(DataSpostamentoArticoli.Text)) & " order by numeroSpostamentoArticoli desc "
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB

            Rs1 = Comando.ExecuteReader
            If Rs1.HasRows Then
                Rs1.Read()
                If Rs1("NumeroSpostamentoArticoli") >= Val(NumeroSpostamentoArticoli.Text) Then
                    NumeroSpostamentoArticoli.Text = Val(Rs1("NumeroSpostamentoArticoli")) + 1
                End If
            End If

            Rs1.Close()
        End If
    End Sub

    ''' <summary>
    ''' The name and code lists are parallel: item i of each describes the same warehouse. Choosing
    ''' one sets the other list's text to the item at the same index.
    ''' </summary>
    Private Sub MagazzinoPartenza_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MagazzinoPartenza.SelectedIndexChanged
        CodiceMagazzinoPartenza.Text = CodiceMagazzinoPartenza.Items(MagazzinoPartenza.SelectedIndex)
    End Sub

    Private Sub CodiceMagazzinoPartenza_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodiceMagazzinoPartenza.SelectedIndexChanged
        MagazzinoPartenza.Text = MagazzinoPartenza.Items(CodiceMagazzinoPartenza.SelectedIndex)
    End Sub

    Private Sub MagazzinoArrivo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MagazzinoArrivo.SelectedIndexChanged
        CodiceMagazzinoArrivo.Text = CodiceMagazzinoArrivo.Items(MagazzinoArrivo.SelectedIndex)
    End Sub

    Private Sub CodiceMagazzinoArrivo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CodiceMagazzinoArrivo.SelectedIndexChanged
        MagazzinoArrivo.Text = MagazzinoArrivo.Items(CodiceMagazzinoArrivo.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Deletes the header, its rows and the stock movements tied to the document by both
    ''' IndiceDocumento and CodiceDocumento. Indice.Text is read by every delete and is cleared only
    ''' by PulisciCampi at the end.
    ''' </summary>
    Private Sub CancellaSpostamentoArticoli_Click(sender As System.Object, e As System.EventArgs) Handles CancellaSpostamentoArticoli.Click
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim Comando1 As OleDbCommand = New OleDbCommand
        Dim Codice, CodiceMagazzino As String
        Dim IndiceMovimenti As Long
        Dim Rs As OleDbDataReader

        ' An unsaved form has no stored record to remove.
        If Val(Indice.Text) = 0 Then
            MsgBox("Nessuna scheda da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Attenzione, cancellare la scheda di spostamento articoli?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        If g_ArchivioinCloud = True Then Semaforo("Rosso")

        g_Comando = "DELETE from TabellaSpostamentoArticoli where Indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' DoEvents lets the window process pending messages between the long-running statements.
        Application.DoEvents()

        g_Comando = "DELETE from TabellaRigheSpostamentoArticoli where IndiceSpostamentoArticoli = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        Application.DoEvents()

        Dim Comando_1 As OleDbCommand = New OleDbCommand
        ' Movements are read one by one rather than deleted in bulk, so each deleted movement's
        ' article and warehouse are known for the balance update.
        g_Comando = "SELECT Indice, Codice, CodiceMagazzino from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB

        Rs = Comando.ExecuteReader
        If Rs.HasRows Then
            Do While Rs.Read()
                IndiceMovimenti = Rs("Indice")
                Codice = Rs("Codice")
                CodiceMagazzino = Rs("CodiceMagazzino")

                Comando_1.CommandText = "DELETE from TabellaMovimentiArticoli where Indice = " & Val(IndiceMovimenti) & " "
                Comando_1.Connection = ConnessioneDB
                Comando_1.ExecuteNonQuery()
                Comando_1.Dispose()

                ' A local archive updates the balance of that article and warehouse after each
                ' delete. A cloud archive skips this and realigns all stock once at the end.
                If g_ArchivioinCloud = False Then
                    AggiornaSaldoArticolo(Codice, CodiceMagazzino)
                Else
                    Application.DoEvents()
                End If
            Loop
        End If

        Rs.Close()

        Application.DoEvents()

        ' Removes any movement of this document still present after the loop. When the loop
        ' deleted them all, this affects no rows.
        g_Comando = "DELETE from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceSpostamentoArticoli.Text) & "'"
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        Application.DoEvents()

        If g_ArchivioinCloud = True Then Call RiallineaTutteLeGiacenzeInCloud("", False)

        If g_ArchivioinCloud = True Then Semaforo("Verde")

        ' Logged before PulisciCampi, while the number and date fields still hold the deleted
        ' document's values.
        If g_DisabilitaLogOperazioni = False Then
            Call ScriviLog(g_Utente, My.Computer.Name, Now, "Cancellazione scheda spostamento articoli (n° " & NumeroSpostamentoArticoli.Text & " del " & DataSpostamentoArticoli.Text & ")", False)
        End If

        PulisciCampi()

        CalcolaTotali()

        ' Reset after PulisciCampi and CalcolaTotali, since any text change they make fires the
        ' TextChanged handlers that set Modificato to True.
        Modificato = False

        Cursor = Cursors.Default

        DataRiferimentoSpostamentoArticoli.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same unsaved-changes check as Close. It then clears the form and proposes a number,
    ''' and Modificato is reset last for the same reason as after a delete.
    ''' </summary>
    Private Sub NuovoSpostamentoArticoli_Click(sender As System.Object, e As System.EventArgs) Handles NuovoSpostamentoArticoli.Click
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        PulisciCampi()

        ProponiNumeroSpostamentoArticoli()

        CalcolaTotali()

        Modificato = False

        DataRiferimentoSpostamentoArticoli.Focus()
    End Sub

    ''' <summary>
    ''' ConnessioneDBLSollerix stays open only while PreparaStampa fills the print table.
    ''' g_ReportStampa is set before the preview form is shown.
    ''' </summary>
    Private Sub StampaSpostamentoArticoli_Click(sender As System.Object, e As System.EventArgs) Handles StampaSpostamentoArticoli.Click
        ConnessioneDBLSollerix.Open()

        g_ReportStampa = "StampaSchedaSpostamentoArticoli"

        Cursor = Cursors.WaitCursor

        Call PreparaStampa()

        F_AnteprimaDiStampa.Show()

        Cursor = Cursors.Default

        ConnessioneDBLSollerix.Close()
    End Sub

    ''' <summary>
    ''' Refills TabellaStampa from the grid for the report. Old content is deleted first, so only
    ''' this document's rows are printed.
    ''' </summary>
    Sub PreparaStampa()
        Dim Comando As OleDbCommand = New OleDbCommand
        Dim Comando1 As OleDbCommand = New OleDbCommand
        Dim I As Integer

        ' The maximum is RowCount - 1 because the loop inserts one row for each grid row except
        ' the last.
        ProgressBarMenu.Maximum = GrigliaSpostamento.RowCount - 1
        ProgressBarMenu.Value = 0

        g_Comando = "DELETE from TabellaStampa "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBLSollerix
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        If GrigliaSpostamento.Rows.Count > 0 Then
            ' The loop stops at RowCount - 2, so the grid's last row is never printed.
            For I = 0 To GrigliaSpostamento.RowCount - 2
                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4,  Descrizione5, Descrizione6) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaSpostamento.Rows(I).Cells(0).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaSpostamento.Rows(I).Cells(1).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaSpostamento.Rows(I).Cells(2).FormattedValue) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaSpostamento.Rows(I).Cells(3).FormattedValue) & "', "
                ' Mid from position 6 drops the first five characters of the warehouse text. For
                ' example, "01 - Centrale" prints as "Centrale".
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(GrigliaSpostamento.Rows(I).Cells(4).FormattedValue, 6, Len(GrigliaSpostamento.Rows(I).Cells(4).FormattedValue))) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(GrigliaSpostamento.Rows(I).Cells(5).FormattedValue, 6, Len(GrigliaSpostamento.Rows(I).Cells(5).FormattedValue))) & "' "
                g_Comando = g_Comando & ")"

                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDBLSollerix
                Comando.ExecuteNonQuery()
                Comando.Dispose()

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()
            Next
        End If

        TimerProgressBarEsportazione.Start()
    End Sub

    Private Sub NumeroSpostamentoArticoli_TextChanged(sender As System.Object, e As System.EventArgs) Handles NumeroSpostamentoArticoli.TextChanged
        Modificato = True
    End Sub

    Private Sub DataSpostamentoArticoli_TextChanged(sender As System.Object, e As System.EventArgs) Handles DataSpostamentoArticoli.TextChanged
        Modificato = True
    End Sub

    Private Sub DataRiferimentoSpostamentoArticoli_TextChanged(sender As System.Object, e As System.EventArgs) Handles DataRiferimentoSpostamentoArticoli.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Unlike the other fields, editing the notes also enables the save button.
    ''' </summary>
    Private Sub Annotazioni_TextChanged(sender As System.Object, e As System.EventArgs) Handles Annotazioni.TextChanged
        Modificato = True

        SalvaSpostamentoArticoli.Enabled = True
    End Sub

    ''' <summary>
    ''' g_DataSelezionata is shared with F_Calendario. It is seeded with the current text, and an
    ''' empty value after the dialog leaves the field unchanged. Errors inside this handler are
    ''' ignored.
    ''' </summary>
    Private Sub DataSpostamentoArticoli_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DataSpostamentoArticoli.DoubleClick
        On Error Resume Next

        g_DataSelezionata = DataSpostamentoArticoli.Text

        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            DataSpostamentoArticoli.Text = g_DataSelezionata
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The typed text is normalised by ConvertiInData. If IsDateCris then rejects it, the field
    ''' falls back to today's date, so the save's DateValue calls get a date.
    ''' </summary>
    Private Sub DataSpostamentoArticoli_LostFocus(sender As System.Object, e As System.EventArgs) Handles DataSpostamentoArticoli.LostFocus
        DataSpostamentoArticoli.Text = ConvertiInData(DataSpostamentoArticoli.Text)
        If IsDateCris(DataSpostamentoArticoli.Text) = False Then DataSpostamentoArticoli.Text = Now.Date
    End Sub

    Private Sub DataRiferimentoSpostamentoArticoli_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DataRiferimentoSpostamentoArticoli.DoubleClick
        On Error Resume Next

        g_DataSelezionata = DataRiferimentoSpostamentoArticoli.Text

        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            DataRiferimentoSpostamentoArticoli.Text = g_DataSelezionata
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The reference date is normalised the same way but has no fallback to today, so invalid text
    ''' stays in the field.
    ''' </summary>
    Private Sub DataRiferimentoSpostamentoArticoli_LostFocus(sender As System.Object, e As System.EventArgs) Handles DataRiferimentoSpostamentoArticoli.LostFocus
        DataRiferimentoSpostamentoArticoli.Text = ConvertiInData(DataRiferimentoSpostamentoArticoli.Text)
    End Sub

End Class
