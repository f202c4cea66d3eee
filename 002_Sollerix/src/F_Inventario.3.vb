Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes a purchase price on one inventory row and always clears both discounts. A price of
    ''' zero, or one that converts to zero, is stored as NULL. Str is used so the decimal separator
    ''' is a period whatever the regional settings are.
    ''' </summary>
    Sub InserisciPrezzo(ByVal Indice As Long, ByVal Prezzo As String)
        Dim Comando As New OleDb.OleDbCommand
        g_Comando = "UPDATE TabellaRigheInventario SET "
        If ConvertiInNumero(Prezzo) = 0 Then
            g_Comando = g_Comando & "Prezzo = null, Sconto1Acquisto = null, Sconto2Acquisto = null "
        Else
            g_Comando = g_Comando & "Prezzo = " & Str(ConvertiInNumero(Prezzo)) & ", Sconto1Acquisto = null, Sconto2Acquisto = null  "
        End If
        g_Comando = g_Comando & "WHERE Indice = " & Val(Indice) & ""
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub



    ''' <summary>
    ''' An Indice of zero means an inventory that is not yet saved. Once it is saved, the reference
    ''' date, calculation type and warehouse are locked, because the rows built from them are never
    ''' rebuilt.
    ''' </summary>
    Private Sub Indice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indice.TextChanged
        On Error Resume Next
        If Val(Indice.Text) = 0 Then
            SalvaInventario.Text = "Crea"
            SalvaInventario.Enabled = True
            CancellaInventario.Enabled = False
            StampaInventario.Enabled = False
            RiallineaMagazzino.Enabled = False
            RiallineaPrezzi.Enabled = False
            DataRiferimentoInventario.Enabled = True
            GroupBoxTipoCalcolo.Enabled = True
            GroupBoxMagazzino.Enabled = True
            EsportaToolStripMenuItem.Enabled = False
        Else
            SalvaInventario.Text = "Salva"
            SalvaInventario.Enabled = False
            StampaInventario.Enabled = True
            DataRiferimentoInventario.Enabled = False
            GroupBoxTipoCalcolo.Enabled = False
            GroupBoxMagazzino.Enabled = False
            EsportaToolStripMenuItem.Enabled = True
        End If
        On Error GoTo 0
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click

        ' When there are unsaved changes, VerificaModificato decides whether closing goes ahead.
        If Modificato = True Then
            If Not VerificaModificato() Then Exit Sub
        End If

        Me.Close()

    End Sub

    Sub NuovoInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoInventario.Click

        If Modificato = True Then
            If Not VerificaModificato() Then Exit Sub
        End If

        PulisciCampi()
        ProponiNumeroInventario()
        AggiornaGriglia()

        DataRiferimentoInventario.Focus()

        ' Cleared last, because filling the fields above may have set it.
        Modificato = False
    End Sub

    Sub SalvaInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaInventario.Click
        Dim Comando As New OleDb.OleDbCommand
        Dim Reader, Reader1 As OleDb.OleDbDataReader
        Dim Nuovo As Boolean
        ''Nuovo, vero se si sta o inserendo un nuovo inventario, falso se trattasi dell'aggiornamento di un inventario esistente


        If Not ControllaCampi() = True Then Exit Sub

        If ControllaCorrettezzaDataRiferimento() = False Then Exit Sub

        ''Controllo se si vuole modificare un inventario esistente
        If Not Val(Indice.Text) = 0 Then

            ' Confirmation is asked only when overwriting an existing inventory.
            If MsgBox("Attenzione salvare le modifiche apportate all'inventario visualizzato?", vbYesNo Or vbQuestion) = vbNo Then
                Exit Sub
            End If

        End If

        ControllaSeEsisteNumeroInventario()

        Me.Cursor = Cursors.WaitCursor

        ' The Rosso/Verde pair surrounds only the header write. The article insert runs after the
        ' state is back to Verde.
        If g_ArchivioinCloud = True Then
            Semaforo("Rosso")
        End If

        g_Comando = "Select Indice from TabellaInventario where indice = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()

        If Reader.HasRows = True Then
            ''Esiste l'inventario, per cui lo vado a modificare
            g_Comando = "UPDATE TabellaInventario SET "
            g_Comando = g_Comando & "CodiceInventario = '" & ConvertiInStringa(CodiceInventario.Text) & "', "
            g_Comando = g_Comando & "TipoInventario = '" & ConvertiInStringa(TipoInventario.Text) & "', "
            g_Comando = g_Comando & "NumeroInventario = " & Val(NumeroInventario.Text) & ", "
            g_Comando = g_Comando & "DataInventario = '" & DateValue(DataInventario.Text) & "', "
            g_Comando = g_Comando & "DataRiferimentoInventario = '" & DateValue(DataRiferimentoInventario.Text) & "', "
            g_Comando = g_Comando & "Annotazioni = '" & ConvertiInStringa(Annotazioni.Text) & "', "
            g_Comando = g_Comando & "CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "
            g_Comando = g_Comando & "WHERE indice = " & Val(Indice.Text) & " "
            Nuovo = False
        Else
            ''Devo inserire l'inventario
            g_Comando = "INSERT INTO TabellaInventario (CodiceInventario, TipoInventario, NumeroInventario, DataInventario, DataRiferimentoInventario, Annotazioni, TipoCalcolo, CodiceMagazzino) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceInventario.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoInventario.Text) & "', "
            g_Comando = g_Comando & "" & Val(NumeroInventario.Text) & ", "
            g_Comando = g_Comando & "'" & DateValue(DataInventario.Text) & "', "
            g_Comando = g_Comando & "'" & DateValue(DataRiferimentoInventario.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(Annotazioni.Text) & "', "
            If PrezzoDaListino.Checked = True Then
                g_Comando = g_Comando & "'DaListino', "
            Else
                g_Comando = g_Comando & "'Medio', "
            End If
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "' "
            g_Comando = g_Comando & ") "
            Nuovo = True
        End If
        Reader.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        If g_ArchivioinCloud = True Then
            Semaforo("Verde")
        End If

        ''Recupera Indice Inserito
        ''Al salvataggio prendo l'indice (perché mi serve per gli articoli e lo stampo sulla videata)
        If Nuovo = True Then

            ' The new Indice is taken as the highest one present, on the assumption that the row
            ' just inserted carries it.
            g_Comando = "Select Indice from TabellaInventario where indice > 0 order by indice desc"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Reader1 = Comando.ExecuteReader()
            If Reader1.HasRows = True Then
                Reader1.Read()
                Indice.Text = Reader1("Indice")
            End If
            Reader1.Close()

            ' Article rows are created only for a new inventory. Saving an existing one updates
            ' the header only.
            InserisciArticoli()

        End If

        If g_DisabilitaLogOperazioni = False Then
            If Nuovo = True Then
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Creazione inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Modifica inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)
            End If
        End If

        CaricaInventario()

        ' The notice about averaged prices is shown only for a new inventory built in average
        ' mode.
        If Nuovo = True And PrezzoMedio.Checked = True Then

            MsgBox("I prezzi d'acquisto degli articoli inseriti sono stati calcolati in base ad una media sugli acquisti effettuati fino al " & DataRiferimentoInventario.Text & "", MsgBoxStyle.Information)

        End If

        RegistrazioneCompletata = True
        Modificato = False
        SalvaInventario.Enabled = False
        Me.Cursor = Cursors.Default


        F_MsgBox.ShowDialog()


    End Sub

    Sub InserisciArticoli()
        Dim Comando As New OleDb.OleDbCommand
        Dim Comando_1 As New OleDb.OleDbCommand
        Dim Comando_2 As New OleDb.OleDbCommand
        Dim Comando_3 As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        Dim Reader1 As OleDb.OleDbDataReader
        Dim ContatoreComulativo As Long
        Dim Contatore As Integer
        Dim Contatore1 As Integer
        Dim QueryArticoli As String
        Dim QtaArticolo As Double
        Dim PrezzoMedioArticolo As Double
        Dim PrimaParte As String

        ''Blocca Query in questa operazione
        BloccaSblocca("Blocca", "")

        QueryArticoli = ""
        Contatore1 = 0
        Contatore = 0

        ''Conta quanti articoli andrò a movimentare
        g_Comando = "Select  count(*) as TotaleArticoli " & _
            "From TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice " & _
            "WHERE TabellaArticoli.ArticoloAttivo = 1 and (TabellaArticoli.Tipologia = 'Articolo' or TabellaArticoli.Tipologia = 'ArticoloCompostoProduzione') " & _
            "and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' and TabellaMagazziniAssociataArticoli.Attivo = 1 and TabellaArticoli.NonMovimentaMagazzino <> 1 "
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            Reader.Read()
            ' A NULL or missing count sets the maximum to 0, and then the final-batch check no
            ' longer matches the rows read.
            If Not IsDBNull(Reader("TotaleArticoli")) Then
                ProgressBar1.Maximum = Reader("TotaleArticoli")
            Else
                ProgressBar1.Maximum = 0
            End If
        Else
            ProgressBar1.Maximum = 0
        End If
        ProgressBar1.Value = 0
        Reader.Close()

        Label7.Text = "Inserimento articoli in corso ... (1 / " & ProgressBar1.Maximum & ")"
        Label7.Visible = True
        Label7.Refresh()

        ' NULL Carica or Scarica values are turned into 0 so that sum(Carica) - sum(Scarica) in
        ' the per-article subqueries does not become NULL when an article has only loads or only
        ' unloads.
        If g_ArchivioinCloud = True Then
            g_Comando = "UPDATE TabellaMovimentiArticoli SET Carica = 0 " & _
                "WHERE isnull(Carica);"
            g_Comando = g_Comando & "UPDATE TabellaMovimentiArticoli SET Scarica = 0 " & _
                "WHERE isnull(Scarica)"

            g_Comando = TraduciQueryPerSQL(g_Comando)
            Comando_2.CommandText = g_Comando
            Comando_2.Connection = ConnessioneDB
            Comando_2.ExecuteNonQuery()
            Comando_2.Dispose()
            System.Windows.Forms.Application.DoEvents()
        End If

        g_Comando = "Select * " & _
            "From TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice " & _
            "WHERE TabellaArticoli.ArticoloAttivo = 1 and (TabellaArticoli.Tipologia = 'Articolo' or TabellaArticoli.Tipologia = 'ArticoloCompostoProduzione') " & _
            "and TabellaMagazziniAssociataArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' and TabellaMagazziniAssociataArticoli.Attivo = 1 and TabellaArticoli.NonMovimentaMagazzino <> 1 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Reader1 = Comando.ExecuteReader()
        If Reader1.HasRows = True Then

            ContatoreComulativo = 0
            Do While Reader1.Read()

                ContatoreComulativo = ContatoreComulativo + 1

                g_Comando = "INSERT INTO TabellaRigheInventario (IndiceInventario, CodiceInventario, TipoInventario, NumeroInventario, DataInventario, " & _
                    " Codice, Descrizione, Descrizione255, UM, Prezzo, TipoCalcolo, ScontoAcquistoTEXT, Sconto1Acquisto, Sconto2Acquisto, ValoreIva, CodiceMagazzino, Qta, QtaEffettiva) "
                ' On the cloud path the row is inserted with the INSERT ... SELECT form, so the
                ' two quantity columns can be scalar subqueries.
                If g_ArchivioinCloud = False Then
                    g_Comando = g_Comando & "VALUES ("
                Else
                    g_Comando = g_Comando & "SELECT "
                End If
                g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceInventario.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(TipoInventario.Text) & "', "
                g_Comando = g_Comando & "" & Val(NumeroInventario.Text) & ", "
                g_Comando = g_Comando & "'" & DateValue(DataInventario.Text) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Reader1("Codice")) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Reader1("Descrizione")) & "', "
                ' Descrizione255 holds at most the first 255 characters of the description.
                g_Comando = g_Comando & "'" & Mid(ConvertiInStringa(Reader1("Descrizione")), 1, 255) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Reader1("UM")) & "', "
                If PrezzoDaListino.Checked = True Then
                    If Not IsDBNull(Reader1("PrezzoAcquisto")) Then
                        g_Comando = g_Comando & "" & Str(Reader1("PrezzoAcquisto")) & ", "
                    Else
                        g_Comando = g_Comando & "null, "
                    End If
                Else
                    ' The weighted average is computed only for articles that have a list purchase
                    ' price. Articles without one, or whose average is not positive, get a NULL
                    ' price.
                    If Not IsDBNull(Reader1("PrezzoAcquisto")) Then
                        PrezzoMedioArticolo = (TrovaPrezzoMedioArticolo(Reader1("Codice"), "Ponderato", DateValue(DataRiferimentoInventario.Text)))
                        If PrezzoMedioArticolo > 0 Then
                            g_Comando = g_Comando & "" & Str(PrezzoMedioArticolo) & ", "
                        Else
                            g_Comando = g_Comando & "null, "
                        End If
                    Else
                        g_Comando = g_Comando & "null, "
                    End If
                End If
                If PrezzoDaListino.Checked = True Then
                    g_Comando = g_Comando & "'DaListino', "
                Else
                    g_Comando = g_Comando & "'Medio', "
                End If
                ' Purchase discounts are copied only in price-list mode. Rows priced by average
                ' get an empty discount text and NULL discounts.
                If Not IsDBNull(Reader1("ScontoAcquistoTEXT")) And PrezzoMedio.Checked = False Then
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Reader1("ScontoAcquistoTEXT")) & "', "
                Else
                    g_Comando = g_Comando & "'', "
                End If
                If Not IsDBNull(Reader1("Sconto1Acquisto")) And PrezzoMedio.Checked = False Then
                    g_Comando = g_Comando & "" & Str(Reader1("Sconto1Acquisto")) & ", "
                Else
                    g_Comando = g_Comando & "null, "
                End If
                If Not IsDBNull(Reader1("Sconto2Acquisto")) And PrezzoMedio.Checked = False Then
                    g_Comando = g_Comando & "" & Str(Reader1("Sconto2Acquisto")) & ", "
                Else
                    g_Comando = g_Comando & "null, "
                End If
                If Not IsDBNull(Reader1("ValoreIva")) Then
                    g_Comando = g_Comando & "" & Str(Reader1("ValoreIva")) & ", "
                Else
                    g_Comando = g_Comando & "null, "
                End If
                g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceMagazzino.Text) & "', "

                ' CalcolaQtaArticoloAData overwrites the shared g_Comando, so the half-built
                ' INSERT is saved first and put back afterwards.
                If g_ArchivioinCloud = False Then
                    PrimaParte = g_Comando
                    QtaArticolo = CalcolaQtaArticoloAData(Reader1("Codice"), DateValue(DataRiferimentoInventario.Text))
                    g_Comando = PrimaParte
                    ' On the local path a quantity of zero is stored as NULL in both columns.
                    If Not QtaArticolo = 0 Then
                        g_Comando = g_Comando & "" & Str(QtaArticolo) & ", "
                        g_Comando = g_Comando & "" & Str(QtaArticolo) & " "
                    Else
                        g_Comando = g_Comando & "null, "
                        g_Comando = g_Comando & "null "
                    End If
                Else
                    ' Both Qta and QtaEffettiva start from the same quantity on hand. The sums
                    ' include movements dated on the reference date, for this warehouse only. An
                    ' article with no movements gets NULL here.
                    g_Comando = g_Comando & "(Select sum(Carica) - sum(Scarica) from TabellaMovimentiArticoli " & _
                    "where Codice = '" & ConvertiInStringa(Reader1("Codice")) & "' and DataRiferimentoMovimentoArticoli <= datevalue('" & DateValue(DataRiferimentoInventario.Text) & "') " & _
                    "and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "'), "
                    g_Comando = g_Comando & "(Select sum(Carica) - sum(Scarica) from TabellaMovimentiArticoli " & _
                    "where Codice = '" & ConvertiInStringa(Reader1("Codice")) & "' and DataRiferimentoMovimentoArticoli <= datevalue('" & DateValue(DataRiferimentoInventario.Text) & "') " & _
                    "and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "') "
                End If

                ' Only the VALUES form needs a closing parenthesis.
                If g_ArchivioinCloud = False Then
                    g_Comando = g_Comando & ") "
                End If

                QueryArticoli = QueryArticoli & g_Comando & ";"

                ''Uso ciò perché in cloud la stringa è troppo lunga
                Contatore = Contatore + 1
                Contatore1 = Contatore1 + 1

                If g_ArchivioinCloud = False Then
                    Comando_1.CommandText = g_Comando
                    Comando_1.Connection = ConnessioneDB
                    Comando_1.ExecuteNonQuery()
                    Comando_1.Dispose()
                Else
                    ' On the cloud path the inserts are sent 100 at a time as one batch of
                    ' ";"-separated statements, and the buffer and its counter are reset after
                    ' each send.
                    If Contatore Mod 100 = 0 Then
                        QueryArticoli = TraduciQueryPerSQL(QueryArticoli)
                        Comando_3.CommandText = QueryArticoli
                        Comando_3.Connection = ConnessioneDB
                        Comando_3.ExecuteNonQuery()
                        Comando_3.Dispose()
                        QueryArticoli = ""
                        Contatore1 = 0
                    Else
                        ' Flushes the last partial batch of the cloud path. It relies on the loop
                        ' returning exactly ProgressBar1.Maximum rows, as counted by the count
                        ' query. With 250 articles, the earlier branch flushes at 100 and 200, and
                        ' this one fires at row 250, when Contatore is above 200 and Contatore1
                        ' equals 50.
                        If Contatore > Val(ProgressBar1.Maximum) - (Val(ProgressBar1.Maximum) Mod 100) And Contatore1 = Val(ProgressBar1.Maximum) Mod 100 Then
                            QueryArticoli = TraduciQueryPerSQL(QueryArticoli)
                            Comando_3.CommandText = QueryArticoli
                            Comando_3.Connection = ConnessioneDB
                            Comando_3.ExecuteNonQuery()
                            Comando_3.Dispose()
                            QueryArticoli = ""
                            Contatore1 = 0
                        End If
                    End If
                End If

                Label7.Text = "Inserimento articoli in corso ... (" & ContatoreComulativo & " / " & ProgressBar1.Maximum & ")"
                Label7.Refresh()

                ProgressBar1.Value = ProgressBar1.Value + 1
                ProgressBar1.Refresh()
                System.Windows.Forms.Application.DoEvents()

            Loop
        End If
        Reader1.Close()


        ' Runs only after every batch has been sent, and puts NULL back in place of the zeros. Any
        ' value that was already stored as 0 before this method ran also ends up NULL.
        If g_ArchivioinCloud = True Then
            g_Comando = "UPDATE TabellaMovimentiArticoli SET Carica = NULL " & _
                "WHERE Carica = 0 ;"
            g_Comando = g_Comando & "UPDATE TabellaMovimentiArticoli SET Scarica = NULL " & _
                "WHERE Scarica = 0"
            g_Comando = TraduciQueryPerSQL(g_Comando)
            Comando_2.CommandText = g_Comando
            Comando_2.Connection = ConnessioneDB
            Comando_2.ExecuteNonQuery()
            Comando_2.Dispose()
        End If

        ''Sblocca Query 
        BloccaSblocca("Sblocca", "")

        ProgressBar1.Value = 0
        Label7.Visible = False
        Label7.Refresh()


    End Sub

    ''' <summary>
    ''' Returns the quantity on hand at a date as total loads minus total unloads, counting
    ''' movements dated up to and including that day. The warehouse comes from the CodiceMagazzino
    ''' combo, not from a parameter. With loads of 120 and unloads of 45 the result is 75. NULL sums
    ''' count as 0, so an article with no movements gives 0. The shared g_Comando is overwritten.
    ''' </summary>
    Public Function CalcolaQtaArticoloAData(ByVal CodiceArticolo As String, ByVal Data As Date) As Double

        Dim ComandoLocale As New OleDb.OleDbCommand()
        Dim ReaderLoc As OleDb.OleDbDataReader
        Dim TotaleCarico As Double
        Dim TotaleScarico As Double

        g_Comando = "Select sum(Carica) as TotaleCarico, sum(Scarica) as TotaleScarico  from TabellaMovimentiArticoli " & _
            "where Codice = '" & ConvertiInStringa(CodiceArticolo) & "' and DataRiferimentoMovimentoArticoli <= datevalue( '" & Data & "') " & _
            "and TabellaMovimentiArticoli.CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "' "
        If g_ArchivioinCloud = True Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If
        ComandoLocale.CommandText = g_Comando
        ComandoLocale.Connection = ConnessioneDB
        ReaderLoc = ComandoLocale.ExecuteReader()
        If ReaderLoc.HasRows = True Then
            ReaderLoc.Read()
            If Not IsDBNull(ReaderLoc("TotaleCarico")) Then
                TotaleCarico = ReaderLoc("TotaleCarico")
            Else
                TotaleCarico = 0
            End If
            If Not IsDBNull(ReaderLoc("TotaleScarico")) Then
                TotaleScarico = ReaderLoc("TotaleScarico")
            Else
                TotaleScarico = 0
            End If
        Else
            TotaleCarico = 0
            TotaleScarico = 0
        End If

        CalcolaQtaArticoloAData = TotaleCarico - TotaleScarico
        ReaderLoc.Close()

    End Function

End Class
