' Moves a production-sheet form between saved sheets that share its sheet code, and saves the
' sheet shown. The forward and back handlers first let VerificaModificato stop them when
' Modificato is set. They then query TabellaSchedaProduzione by number within the year of the
' shown date, and cross into the next or previous year when the current year runs out. When a row
' is found, its Indice goes into the Indice box and CaricaSchedaProduzione loads it. The save
' handler picks UPDATE or INSERT by whether a row with the shown Indice exists, then reloads the
' sheet from that key. Each handler reuses one OleDbCommand for all its queries, so the earlier
' reader is closed and the parameters are replaced before each new run.
Imports System.Windows.Forms
Imports System.Data.OleDb
Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps forward by exactly one number. If any higher number exists in the same year, the box
    ''' gets number+1 and that row is loaded when it exists; otherwise the form is cleared and keeps
    ''' that number. With no higher number in the year, it loads the lowest-numbered sheet of the
    ''' next year, and if that year has none the form stays as it is. Example: shown 7 in year Y
    ''' with sheets 7 and 9 saved, the first click shows a cleared 8 and the next click loads 9.
    ''' </summary>
    Private Sub Avanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Avanti.Click

        'ROUTINE CHE CARICA LA SCHEDA DI PRODUZIONE SUCCESSIVA

        Dim ComandoLocale As New OleDbCommand
        Dim TipoSchedaProduzione As Long
        Dim Lettore As OleDbDataReader
        Dim LettoreLocale As OleDbDataReader
        Dim LettoreNumero As OleDbDataReader
        Dim Conferma As Boolean

        'controlo che non esista una scheda successiva al numero e all'anno visualizzate

        If Modificato = True Then
            ' A False answer cancels the move and leaves the form, the cursor and Modificato
            ' untouched.
            Conferma = VerificaModificato()
            If Conferma = False Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        ' This query only tests whether a higher number exists. Val turns non-numeric text into 0,
        ' DateValue raises an error when the date box does not hold a date, and the sheet code is
        ' bound to the single placeholder.
        g_Comando = " select Indice from TabellaSchedaProduzione where numeroSchedaProduzione > " & Val(NumeroSchedaProduzione.Text) & " " & _
                    " and CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) & " order by numeroSchedaProduzione "

        ComandoLocale.CommandText = g_Comando
        ComandoLocale.Connection = ConnessioneDB
        ' Clears any earlier parameters before adding the code, so the single placeholder gets
        ' exactly one value on every run.
        ImpostaParametroCodice(ComandoLocale)

        Lettore = ComandoLocale.ExecuteReader

        If Lettore.HasRows = True Then

            ' The reader must be closed before the same command runs again, because an OleDb
            ' connection accepts only one open data reader at a time.
            Lettore.Close()

            NumeroSchedaProduzione.Text = Val(NumeroSchedaProduzione.Text) + 1

            ' Keeps the new number so it can be written back after the form is cleared when no
            ' sheet has it.
            TipoSchedaProduzione = Val(NumeroSchedaProduzione.Text)

            g_Comando = " select Indice from TabellaSchedaProduzione where numeroSchedaProduzione = " & Val(NumeroSchedaProduzione.Text) & " " & _
                        " and CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) & " "

            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ImpostaParametroCodice(ComandoLocale)

            LettoreLocale = ComandoLocale.ExecuteReader

            If LettoreLocale.HasRows = True Then

                LettoreLocale.Read()

                PulisciCampi()

                ' Indice is the key CaricaSchedaProduzione loads from, so it is set after clearing
                ' and before the load.
                Indice.Text = LettoreLocale.Item("Indice")

                CaricaSchedaProduzione()

            Else

                PulisciCampi()

                AggiornaGrigliaComponenti()

                ' Writes the kept number back, so the form shows the number of the gap and the
                ' next click counts on from it.
                NumeroSchedaProduzione.Text = TipoSchedaProduzione

            End If

            LettoreLocale.Close()

        Else

            Lettore.Close()

            ' Only the following year is checked, never years further on, so an empty following
            ' year stops forward movement.
            g_Comando = " select Indice from TabellaSchedaProduzione where CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) + 1 & " "
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ImpostaParametroCodice(ComandoLocale)

            LettoreNumero = ComandoLocale.ExecuteReader

            If LettoreNumero.HasRows = True Then

                LettoreNumero.Close()

                ' Ascending order makes the first row read the lowest-numbered sheet of that year.
                g_Comando = " select Indice from TabellaSchedaProduzione where CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) + 1 & " order by numeroSchedaProduzione"
                ComandoLocale.CommandText = g_Comando
                ComandoLocale.Connection = ConnessioneDB
                ImpostaParametroCodice(ComandoLocale)

                LettoreLocale = ComandoLocale.ExecuteReader

                If LettoreLocale.HasRows = True Then

                    LettoreLocale.Read()

                    PulisciCampi()

                    Indice.Text = LettoreLocale.Item("Indice")

                    CaricaSchedaProduzione()

                End If

                LettoreLocale.Close()

            Else

                LettoreNumero.Close()

            End If

        End If

        Me.Cursor = Cursors.Default

        ' Reached on every path except a cancelled one, including when nothing was loaded, so the
        ' modified flag is dropped after any navigation attempt.
        Modificato = False

    End Sub

    ''' <summary>
    ''' Mirror of Avanti_Click. It steps back by one number while any lower number exists in the
    ''' year, otherwise it loads the highest-numbered sheet of the previous year. Example: shown 3
    ''' with sheets 1 and 3 saved, a click shows a cleared 2, the next click loads 1, and a click
    ''' from 1 moves into the previous year.
    ''' </summary>
    Private Sub Indietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indietro.Click

        'ROUTINE CHE CARICA LA SCHEDA DI PRODUZIONE PRECENDETE

        Dim ComandoLocale As New OleDbCommand
        Dim TipoSchedaProduzione As Long
        Dim Lettore As OleDbDataReader
        Dim LettoreLocale As OleDbDataReader
        Dim LettoreNumero As OleDbDataReader
        Dim Conferma As Boolean

        'controlo che esista una scheda precedente al numero e all'anno visualizzate

        If Modificato = True Then
            Conferma = VerificaModificato()
            If Conferma = False Then
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        g_Comando = " select Indice from TabellaSchedaProduzione where numeroSchedaProduzione < " & Val(NumeroSchedaProduzione.Text) & " " & _
                    " and CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) & " order by numeroSchedaProduzione "

        ComandoLocale.CommandText = g_Comando
        ComandoLocale.Connection = ConnessioneDB
        ImpostaParametroCodice(ComandoLocale)

        Lettore = ComandoLocale.ExecuteReader

        If Lettore.HasRows = True Then

            Lettore.Close()

            ' The lower-number query only proves that something lies below; the target is always
            ' the number minus one, even across a gap.
            NumeroSchedaProduzione.Text = Val(NumeroSchedaProduzione.Text) - 1

            TipoSchedaProduzione = Val(NumeroSchedaProduzione.Text)

            g_Comando = " select Indice from TabellaSchedaProduzione where numeroSchedaProduzione = " & Val(NumeroSchedaProduzione.Text) & " " & _
                        " and CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) & " "

            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ImpostaParametroCodice(ComandoLocale)

            LettoreLocale = ComandoLocale.ExecuteReader

            If LettoreLocale.HasRows = True Then

                LettoreLocale.Read()

                PulisciCampi()

                Indice.Text = LettoreLocale.Item("Indice")

                CaricaSchedaProduzione()

            Else

                PulisciCampi()

                AggiornaGrigliaComponenti()

                NumeroSchedaProduzione.Text = TipoSchedaProduzione

            End If

            LettoreLocale.Close()

        Else

            Lettore.Close()

            ' Only the year just before is checked, so an empty previous year stops backward
            ' movement.
            g_Comando = " select Indice from TabellaSchedaProduzione where CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) - 1 & " "
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            ImpostaParametroCodice(ComandoLocale)

            LettoreNumero = ComandoLocale.ExecuteReader

            If LettoreNumero.HasRows = True Then

                LettoreNumero.Close()

                ' Descending order makes the first row read the highest-numbered sheet of the
                ' previous year, the last one before the year change.
                g_Comando = " select Indice from TabellaSchedaProduzione where CodiceSchedaProduzione = ? and year(dataSchedaProduzione) = " & Year(DateValue(DataSchedaProduzione.Text)) - 1 & " order by numeroSchedaProduzione desc"
                ComandoLocale.CommandText = g_Comando
                ComandoLocale.Connection = ConnessioneDB
                ImpostaParametroCodice(ComandoLocale)

                LettoreLocale = ComandoLocale.ExecuteReader

                If LettoreLocale.HasRows = True Then

                    LettoreLocale.Read()

                    PulisciCampi()

                    Indice.Text = LettoreLocale.Item("Indice")

                    CaricaSchedaProduzione()

                End If

                LettoreLocale.Close()

            Else

                LettoreNumero.Close()

            End If

        End If

        Me.Cursor = Cursors.Default

        Modificato = False

    End Sub

    ''' <summary>
    ''' Closes only when nothing is pending or when VerificaModificato returns True.
    ''' </summary>
    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click

        Dim Conferma As Boolean

        If Modificato = True Then
            Conferma = VerificaModificato()
            If Conferma = False Then
                Exit Sub
            End If
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs the checks, writes the header row through an UPDATE or an INSERT, reads the new key
    ''' after an insert, then reloads the sheet and runs the follow-up steps.
    ''' </summary>
    Private Sub SalvaSchedaProduzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaSchedaProduzione.Click

        Dim ComandoLocale As New OleDbCommand
        Dim LettoreLocale As OleDbDataReader
        Dim Conferma As Boolean
        Dim RisultatoInserimento As Boolean
        Dim LettoreIndice As OleDbDataReader

        ' Runs before ControllaCampi, so the checks and the existence test see the article fields
        ' as left by this call.
        CaricaArticoloDaProdurre()

        If ControllaCampi() = False Then
            Exit Sub
        End If

        If ControllaEsistenzaArticolo(CodiceArticoloDaProdurre.Text, "ArticoloCompostoProduzione") = False Then
            MsgBox("Attenzione l'articolo da produrre non esiste!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' A nonzero Indice means a sheet that is already stored, so overwriting it needs a Yes.
        ' Conferma is True when the answer is No, and that ends the save.
        If Val(Indice.Text) <> 0 Then
            Conferma = MsgBox("Attenzione salvare le modifiche apportate alla scheda di produzione visualizzata?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No
            If Conferma = True Then
                Exit Sub
            End If
        End If

        ControllaSeEsisteNumeroSchedaProduzione()
        Me.Cursor = Cursors.WaitCursor

        ' Whether this Indice exists, not its value, picks the statement: an Indice of 0, or a key
        ' with no row, leads to INSERT.
        g_Comando = "Select Indice from TabellaSchedaProduzione where indice = " & Val(Indice.Text) & " "
        ComandoLocale.CommandText = g_Comando
        ComandoLocale.Connection = ConnessioneDB
        LettoreLocale = ComandoLocale.ExecuteReader
        Conferma = LettoreLocale.HasRows
        If Conferma = True Then

            ' OleDb binds ? placeholders by position, so each parameter is added right after its
            ' placeholder text, in the same order. Numeric columns are written into the text and
            ' take no parameter.
            ComandoLocale.Parameters.Clear()
            g_Comando = "UPDATE TabellaSchedaProduzione SET "
            g_Comando = g_Comando & "CodiceSchedaProduzione = ?, "
            ComandoLocale.Parameters.AddWithValue("?", CodiceSchedaProduzione.Text)
            g_Comando = g_Comando & "TipoSchedaProduzione = ?, "
            ComandoLocale.Parameters.AddWithValue("?", TipoSchedaProduzione.Text)
            g_Comando = g_Comando & "NumeroSchedaProduzione = " & Val(NumeroSchedaProduzione.Text) & ", "
            g_Comando = g_Comando & "DataSchedaProduzione = ?, "
            ComandoLocale.Parameters.Add("?", OleDbType.Date).Value = DateValue(DataSchedaProduzione.Text)
            g_Comando = g_Comando & "Annotazioni = ?, "
            ComandoLocale.Parameters.AddWithValue("?", Annotazioni.Text)
            g_Comando = g_Comando & "DataRiferimento = ?, "
            ComandoLocale.Parameters.Add("?", OleDbType.Date).Value = DateValue(DataRiferimento.Text)
            g_Comando = g_Comando & "IndiceArticoloDaProdurre = " & Val(IndiceArticoloDaProdurre.Text) & ", "
            g_Comando = g_Comando & "CodiceArticoloDaProdurre = ?, "
            ComandoLocale.Parameters.AddWithValue("?", CodiceArticoloDaProdurre.Text)
            g_Comando = g_Comando & "DescrizioneArticoloDaProdurre = ?, "
            ' Mid keeps at most the first 255 characters of the description.
            ComandoLocale.Parameters.AddWithValue("?", Mid(DescrizioneArticoloDaProdurre.Text, 1, 255))
            ' Str always writes a period as decimal separator whatever the regional settings,
            ' which the SQL text needs.
            g_Comando = g_Comando & "QuantitaArticoloDaProdurre = " & Str(ConvertiInNumero(QuantitaArticoloDaProdurre.Text)) & ", "
            g_Comando = g_Comando & "CodiceMagazzino = ?, "
            ComandoLocale.Parameters.AddWithValue("?", CodiceMagazzino.Text)
            g_Comando = g_Comando & "NumeroLotto = ?, "
            ComandoLocale.Parameters.AddWithValue("?", NumeroLotto.Text)
            ' Without a valid expiry the column gets a literal Null and no parameter is added, so
            ' the number of placeholders still matches the parameters.
            Conferma = IsDateCris(ScadenzaLotto.Text)
            If Conferma = True Then
                g_Comando = g_Comando & "ScadenzaLotto = ? "
                ComandoLocale.Parameters.Add("?", OleDbType.Date).Value = DateValue(ScadenzaLotto.Text)
            Else
                g_Comando = g_Comando & "ScadenzaLotto = Null "
            End If
            ' The key is appended as text after every placeholder, so it does not shift their
            ' positions.
            g_Comando = g_Comando & " WHERE indice = " & Val(Indice.Text) & " "
            ' False marks an update: no new key is read and the log records a modification.
            RisultatoInserimento = False
            SchedaModificata = True
        Else
            g_Comando = "INSERT INTO TabellaSchedaProduzione (CodiceSchedaProduzione, TipoSchedaProduzione, NumeroSchedaProduzione, " & _
                        "DataSchedaProduzione, Annotazioni, DataRiferimento, IndiceArticoloDaProdurre, " & _
                        "CodiceArticoloDaProdurre, DescrizioneArticoloDaProdurre, QuantitaArticoloDaProdurre, StatoSchedaProduzione, CodiceMagazzino, NumeroLotto, ScadenzaLotto) "
            ComandoLocale.Parameters.Clear()
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", CodiceSchedaProduzione.Text)
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", TipoSchedaProduzione.Text)
            g_Comando = g_Comando & "" & Val(NumeroSchedaProduzione.Text) & ", "
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.Add("?", OleDbType.Date).Value = DateValue(DataSchedaProduzione.Text)
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", Annotazioni.Text)
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.Add("?", OleDbType.Date).Value = DateValue(DataRiferimento.Text)
            g_Comando = g_Comando & "" & Val(IndiceArticoloDaProdurre.Text) & ", "
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", CodiceArticoloDaProdurre.Text)
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", Mid(DescrizioneArticoloDaProdurre.Text, 1, 255))
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(QuantitaArticoloDaProdurre.Text)) & ", "

            ' StatoSchedaProduzione starts at 0 for a new sheet; the UPDATE branch never changes
            ' it.
            g_Comando = g_Comando & "" & 0 & ", "

            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", CodiceMagazzino.Text)
            g_Comando = g_Comando & "?, "
            ComandoLocale.Parameters.AddWithValue("?", NumeroLotto.Text)
            Conferma = IsDateCris(ScadenzaLotto.Text)
            If Conferma = True Then
                g_Comando = g_Comando & "? "
                ComandoLocale.Parameters.Add("?", OleDbType.Date).Value = DateValue(ScadenzaLotto.Text)
            Else
                g_Comando = g_Comando & "Null "
            End If
            g_Comando = g_Comando & ") "
            RisultatoInserimento = True
            SchedaCreata = True
        End If

        ' The existence reader stays open until here and must be closed before the write on the
        ' same connection.
        LettoreLocale.Close()
        ComandoLocale.CommandText = g_Comando
        ComandoLocale.Connection = ConnessioneDB
        ComandoLocale.ExecuteNonQuery()
        ComandoLocale.Dispose()

        If RisultatoInserimento = True Then
            ' The new row's key is the identity value generated by the INSERT on this connection.
            g_Comando = "Select @@IDENTITY AS Indice"
            ' The identity query has no placeholders, so the parameters of the write are cleared
            ' first.
            ComandoLocale.Parameters.Clear()
            ComandoLocale.CommandText = g_Comando
            ComandoLocale.Connection = ConnessioneDB
            LettoreIndice = ComandoLocale.ExecuteReader
            Conferma = LettoreIndice.HasRows
            If Conferma = True Then
                LettoreIndice.Read()
                ' From here the Indice box holds the new key. The final CaricaSchedaProduzione
                ' reloads from it, and a second save would UPDATE this row instead of inserting
                ' again.
                Indice.Text = LettoreIndice.Item("Indice")
            End If
            LettoreIndice.Close()
        End If

        ' SalvaArticoli is called only when the component grid has no rows.
        If GrigliaComponenti.RowCount = 0 Then
            SalvaArticoli()
        End If

        ' The log entry quotes the sheet number and date exactly as they appear in the form.
        If g_DisabilitaLogOperazioni = False Then
            If RisultatoInserimento = True Then
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Creazione scheda produzione (n° " & NumeroSchedaProduzione.Text & " del " & DataSchedaProduzione.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica scheda produzione (n° " & NumeroSchedaProduzione.Text & " del " & DataSchedaProduzione.Text & ")", False)
            End If
        End If

        ' Reloads the sheet from the Indice box, so the form shows the row as stored.
        CaricaSchedaProduzione()

        If g_GestioneImpegnato = True Then
            ' ImpegnaArticoli runs after the reload, and only when g_GestioneImpegnato is set.
            ImpegnaArticoli()
        End If

        ' RegistrazioneCompletata is set before the confirmation dialog opens. Clearing Modificato
        ' lets the next navigation or close go ahead without asking.
        RegistrazioneCompletata = True
        Modificato = False
        Me.Cursor = Cursors.Default
        F_MsgBox.ShowDialog()

    End Sub

    ''' <summary>
    ''' Every navigation query has exactly one placeholder, the sheet code. Clearing first keeps one
    ''' value per run of the reused command.
    ''' </summary>
    Private Sub ImpostaParametroCodice(ByVal Comando As OleDbCommand)
        Comando.Parameters.Clear()
        Comando.Parameters.AddWithValue("?", CodiceSchedaProduzione.Text)
    End Sub

End Class
