Partial Public Class F_SchedaProduzione
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs a production sheet in stages. It checks the sheet, then asks for confirmation. Only
    ''' after that does it write anything: the lot record if needed, the lot data on the sheet, the
    ''' finished-product load and one unload per component. It then marks the sheet as produced.
    ''' Every write builds SQL text in g_Comando and runs it on the shared ConnessioneDB, with no
    ''' transaction around the steps.
    ''' </summary>
    Private Sub Produci_Click(sender As Object, e As EventArgs) Handles Produci.Click
        Dim Comando As New OleDb.OleDbCommand
        Dim ControlloLotto As String
        Dim Indice As Int32
        Dim DatiLotto() As String
        Dim DataTemp As Date

        ' Unsaved edits must first be resolved through VerificaModificato; if it returns False
        ' nothing happens, otherwise CaricaSchedaProduzione runs before any of the checks below.
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
            CaricaSchedaProduzione()
        End If

        ' A sheet with no component rows aborts here, before any confirmation or write.
        If GrigliaComponenti.RowCount = 0 Then
            MsgBox("Attenzione nessun articolo da produrre!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Unavailable components only trigger a warning; answering Yes lets production go ahead
        ' anyway.
        If EsistenzaArticoliNonDisponibili = True Then
            If MsgBox("Attenzione uno o più componenti per creare l'articolo non sono disponibili, continuare ugualmente con la produzione?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' A lot number is checked only when one is typed; a blank lot skips both this check and
        ' the lot insert further down.
        If Trim(NumeroLotto.Text) <> "" Then
            If EsitenzaLottoPerAltroArticolo(Trim(CodiceArticoloDaProdurre.Text), Trim(NumeroLotto.Text)) = True Then
                MsgBox("Attenzione, lotto non valido in quanto esistente per un altro articolo!", MsgBoxStyle.Critical)
                NumeroLotto.Focus()
                NumeroLotto.SelectAll()
                Exit Sub
            End If
        End If

        ' The article code is trimmed before the existence check, so leading or trailing spaces in
        ' the text box do not cause a rejection.
        If EsistenzaCodice(Trim(ConvertiInStringa(CodiceArticoloDaProdurre.Text)), "Articolo") = False Then
            MsgBox("Attenzione, il codice: " & CodiceArticoloDaProdurre.Text & " non corrisponde a nessun articolo in magazzino.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' ControlloLotto stays empty when no lot is typed; it only matters when it equals
        ' "NonTrovato" in the insert condition below.
        ControlloLotto = ""
        If Trim(NumeroLotto.Text) <> "" Then
            ControlloLotto = ControllaNumeroLotto(Trim(NumeroLotto.Text), Val(IndiceArticoloDaProdurre.Text), Trim(ConvertiInStringa(CodiceArticoloDaProdurre.Text)), "")
        End If

        ' Last exit point: every check has passed and nothing has been written yet, so answering
        ' No leaves the database untouched.
        If MsgBox("Produrre N° " & QuantitaArticoloDaProdurre.Text & " """ & CodiceArticoloDaProdurre.Text & " - " & DescrizioneArticoloDaProdurre.Text & """ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' A new TabellaLotti row, marked Attivo = 1, is created only when a lot is typed and
        ' ControllaNumeroLotto reported it as "NonTrovato"; an existing lot is reused as is.
        If Trim(NumeroLotto.Text) <> "" And ControlloLotto = "NonTrovato" Then
            g_Comando = "INSERT INTO TabellaLotti (IndiceArticoloAssociato, CodiceArticoloAssociato, NumeroLotto, ScadenzaLotto, Attivo) "
            g_Comando = g_Comando & " "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(IndiceArticoloDaProdurre.Text) & ", "
            g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(CodiceArticoloDaProdurre.Text)) & "', "
            g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(NumeroLotto.Text)) & "', "
            ' The expiry is written as a quoted date only when IsDateCris accepts the text;
            ' anything else, including an empty box, is stored as Null.
            If IsDateCris(ScadenzaLotto.Text) = True Then
                g_Comando = g_Comando & "'" & DateValue(ScadenzaLotto.Text) & "', "
            Else
                g_Comando = g_Comando & "Null, "
            End If
            g_Comando = g_Comando & "1 "
            g_Comando = g_Comando & ")"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        ' The sheet's own lot and expiry are always rewritten, even when the lot box is blank, in
        ' which case an empty string is stored.
        g_Comando = "UPDATE TabellaSchedaProduzione SET "
        g_Comando = g_Comando & "NumeroLotto = '" & ConvertiInStringa(NumeroLotto.Text) & "', "
        If IsDateCris(ScadenzaLotto.Text) = True Then
            g_Comando = g_Comando & "ScadenzaLotto = '" & DateValue(ScadenzaLotto.Text) & "' "
        Else
            g_Comando = g_Comando & "ScadenzaLotto = Null "
        End If
        ' Me.Indice is the form control holding the sheet key; plain Indice inside this method is
        ' the Int32 loop counter declared above.
        g_Comando = g_Comando & " WHERE indice = " & Val(Me.Indice.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' With reservation management on, the 'QuantitaImpegnataProduzione' movements of this
        ' sheet are deleted. They are matched by document index and sheet type before the real
        ' load and unload rows are written.
        If g_GestioneImpegnato = True Then
            g_Comando = "DELETE FROM TabellaMovimentiArticoli WHERE IndiceDocumento = " & Val(Me.Indice.Text) & " and TipoMovimento = 'QuantitaImpegnataProduzione' and TipoDocumento = '" & ConvertiInStringa(Me.TipoSchedaProduzione.Text) & "'"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()
        End If

        ' The finished article gets a movement only if ArticoloCheNonMovimentaMagazzino returns
        ' False; the component unloads below are written either way.
        If ArticoloCheNonMovimentaMagazzino(ConvertiInStringa(CodiceArticoloDaProdurre.Text)) = False Then
            '                                                        1                                  2                                  3                            4                            5                            6                             7                            8                            9                              10                            11                      12                       13                      14                     15                     16                            17                      18                  19                 20                 21                    22                    23                  24                                   25                    26                    27                28                    29                30               31           32              33                       34                          35                      36
            g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, Evaso, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TipoMovimento ) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Me.Indice.Text) & ", "
            ' DataCreazione and DataModifica both get today's date, while DataDocumento comes from
            ' the sheet date and the movement reference date from DataRiferimento.
            g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
            g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceSchedaProduzione.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoSchedaProduzione.Text) & "', "
            g_Comando = g_Comando & "" & Val(Me.NumeroSchedaProduzione.Text) & ", "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'" & DateValue(DataSchedaProduzione.Text) & "', "
            ' Production has no counterparty: IndiceAnagrafica is 0 and all eight name, address
            ' and tax fields are empty strings.
            g_Comando = g_Comando & "0, "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceArticoloDaProdurre.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(DescrizioneArticoloDaProdurre.Text) & "',"
            ' Unit of measure, VAT code and VAT value are looked up from the article record, not
            ' taken from the form.
            g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), "UM")) & "',"
            ' Str always writes a period as decimal separator, so the numeric SQL literals do not
            ' depend on the regional settings.
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(QuantitaArticoloDaProdurre.Text)) & ","
            ' Unit price is the total production cost spread over the quantity, guarded against
            ' division by zero. For example, a cost of 150 for 10 pieces gives 15, and a quantity
            ' of 0 gives 0.
            g_Comando = g_Comando & "" & Str(If(ConvertiInNumero(QuantitaArticoloDaProdurre.Text) = 0, 0, ConvertiInNumero(CostoProduzione.Text) / ConvertiInNumero(QuantitaArticoloDaProdurre.Text))) & ","
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(CostoProduzione.Text)) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), "CodiceIva")) & "',"
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(TrovaValoreCodiceIva(ConvertiInStringa(TrovaDatiArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), "CodiceIva"))))) & ","
            ' The finished product is a load: Scarica is null and Carica receives the produced
            ' quantity, while Impegna and both order columns stay null and Evaso is 0.
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "" & Str(ConvertiInNumero(QuantitaArticoloDaProdurre.Text)) & ","
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "null,"
            g_Comando = g_Comando & "0,"
            g_Comando = g_Comando & "'" & DateValue(DataRiferimento.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(NumeroLotto.Text) & "', "
            If IsDateCris(ScadenzaLotto.Text) = True Then
                g_Comando = g_Comando & "'" & DateValue(ScadenzaLotto.Text) & "', "
            Else
                g_Comando = g_Comando & "Null, "
            End If
            g_Comando = g_Comando & "'Produzione' "
            g_Comando = g_Comando & ")"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

            ' The balance is recalculated after the movement insert, so the new load is included
            ' in it.
            AggiornaSaldoArticolo(ConvertiInStringa(CodiceArticoloDaProdurre.Text), CodiceMagazzino.Text)
        End If


        ' One unload movement per grid row, all booked on the same warehouse as the finished
        ' product.
        For Indice = 0 To GrigliaComponenti.RowCount - 1

            ' Rows whose cell 16 converts to anything other than zero get no movement and no
            ' balance update.
            If ConvertiInNumero(GrigliaComponenti.Rows(Indice).Cells(16).FormattedValue) = 0 Then

                '                                                        1                                  2                                  3                            4                            5                            6                             7                            8                            9                              10                            11                      12                       13                      14                     15                     16                            17                      18                  19                 20                 21                    22                    23                  24                                   25                    26                    27                28                    29                30               31           32              33                       34                          35                      36
                g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, Evaso, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TipoMovimento) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "" & Val(Me.Indice.Text) & ", "
                g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
                g_Comando = g_Comando & "'" & DateValue(CStr(Now.Date)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceSchedaProduzione.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(TipoSchedaProduzione.Text) & "', "
                g_Comando = g_Comando & "" & Val(Me.NumeroSchedaProduzione.Text) & ", "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'" & DateValue(DataSchedaProduzione.Text) & "', "
                g_Comando = g_Comando & "0, "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                g_Comando = g_Comando & "'', "
                ' Cells 3, 4 and 5 supply Codice, Descrizione and UM; cell 7 is the quantity, cell
                ' 9 the unit price, cell 10 the VAT code, and cells 12 and 13 the lot and its
                ' expiry.
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(Indice).Cells(3).FormattedValue) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(Indice).Cells(4).FormattedValue) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(Indice).Cells(5).FormattedValue) & "',"
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(Indice).Cells(7).FormattedValue)) & ","
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(Indice).Cells(9).FormattedValue)) & ","
                ' The total is unit price times quantity. For example, 2.5 times 4 gives 10.
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(Indice).Cells(9).FormattedValue) * ConvertiInNumero(GrigliaComponenti.Rows(Indice).Cells(7).FormattedValue)) & ","
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(Indice).Cells(10).FormattedValue) & "',"
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(TrovaValoreCodiceIva(ConvertiInStringa(GrigliaComponenti.Rows(Indice).Cells(10).FormattedValue)))) & ","
                ' Components are unloads: the row quantity goes into Scarica and Carica stays
                ' null, the reverse of the finished-product row.
                g_Comando = g_Comando & "" & Str(ConvertiInNumero(GrigliaComponenti.Rows(Indice).Cells(7).FormattedValue)) & ","
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "null,"
                g_Comando = g_Comando & "0,"
                g_Comando = g_Comando & "'" & DateValue(DataRiferimento.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "',"
                g_Comando = g_Comando & "'" & ConvertiInStringa(GrigliaComponenti.Rows(Indice).Cells(12).FormattedValue) & "', "
                If IsDateCris(GrigliaComponenti.Rows(Indice).Cells(13).FormattedValue) = True Then
                    g_Comando = g_Comando & "'" & DateValue(GrigliaComponenti.Rows(Indice).Cells(13).FormattedValue) & "', "
                Else
                    g_Comando = g_Comando & "Null, "
                End If
                g_Comando = g_Comando & "'Produzione' "
                g_Comando = g_Comando & ")"
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()

                ' Cell 3 is passed by its raw Value, while the movement row stored its
                ' FormattedValue through ConvertiInStringa.
                AggiornaSaldoArticolo(GrigliaComponenti.Rows(Indice).Cells(3).Value, CodiceMagazzino.Text)
            End If
        Next

        ' The sheet is marked with status 1 only after every movement has been written.
        ImpostaStatoSchedaProduzione(1)

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, CStr(DateTime.Now), "Produzione effettuata (Scheda produzione n° " & NumeroSchedaProduzione.Text & " del " & DataSchedaProduzione.Text & ")", False)
        End If

        ' ProduzioneEffettuata is set and Modificato cleared, so the sheet does not count as
        ' unsaved after producing.
        ProduzioneEffettuata = True
        Modificato = False
        Me.Cursor = Cursors.Default

        MsgBox("N° " & QuantitaArticoloDaProdurre.Text & " """ & CodiceArticoloDaProdurre.Text & " - " & DescrizioneArticoloDaProdurre.Text & """ prodotti con successo!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Returns True only when the lot number is already registered in TabellaLotti under a
    ''' different article code. An unknown lot, or one tied to the same article, returns False.
    ''' </summary>
    Public Function EsitenzaLottoPerAltroArticolo(ByVal CodiceArticolo As String, ByVal NumeroLotto As String) As Boolean
        Dim Comando As New OleDb.OleDbCommand
        Dim Risultato As OleDb.OleDbDataReader
        Dim EsisteLotto As Boolean

        EsisteLotto = False
        ' The query filters on the lot number alone, so the code comparison is done in code below.
        g_Comando = "Select CodiceArticoloAssociato FROM TabellaLotti where NumeroLotto = '" & ConvertiInStringa(NumeroLotto) & "' "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Risultato = Comando.ExecuteReader()

        ' Only the first matching row is read; if several articles share the lot number, any rows
        ' after the first are not compared.
        If Risultato.HasRows = True Then
            Risultato.Read()
            ' The comparison is exact against the code the caller passes, which Produci_Click
            ' trims beforehand.
            If Risultato("CodiceArticoloAssociato") <> CodiceArticolo Then
                EsisteLotto = True
            End If
        End If

        ' The reader is closed before returning, so ConnessioneDB is free for the next command.
        Risultato.Close()
        Return EsisteLotto
    End Function


    ''' <summary>
    ''' Writes StatoTMP and the current date and time to the sheet row identified by Me.Indice, then
    ''' updates the status label on the form.
    ''' </summary>
    Public Sub ImpostaStatoSchedaProduzione(ByVal StatoTMP As Int32)
        Dim Comando As New OleDb.OleDbCommand

        g_Comando = "UPDATE TabellaSchedaProduzione SET "
        g_Comando = g_Comando & "StatoSchedaProduzione = " & StatoTMP & ", "
        ' The timestamp is stored as the text form of DateTime.Now in the current culture.
        g_Comando = g_Comando & "DataEOraProduzione = '" & CStr(DateTime.Now) & "' "
        g_Comando = g_Comando & "WHERE indice = " & Val(Me.Indice.Text) & " "

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ' The label always shows "Produzione Effettuata" in green, whatever value StatoTMP holds.
        StatoSchedaProduzione.Text = "Produzione Effettuata"
        StatoSchedaProduzione.ForeColor = Color.Green

    End Sub

    ''' <summary>
    ''' Starts a blank sheet after the same unsaved-changes guard Produci_Click uses. It clears the
    ''' fields, proposes the next sheet number and refreshes the component grid.
    ''' </summary>
    Private Sub NuovoSchedaProduzione_Click(sender As Object, e As EventArgs) Handles NuovoSchedaProduzione.Click
        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        PulisciCampi()

        ProponiNumeroSchedaProduzione()
        AggiornaGrigliaComponenti()

        ' Modificato is reset only after the clearing and refilling calls, so whatever they set,
        ' the new sheet starts out unmodified.
        Modificato = False
        DataRiferimento.Focus()
    End Sub
End Class
