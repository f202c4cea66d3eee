' Creates, saves and shows warehouse inventories: a header row in TabellaInventario and, for a new
' inventory, one row in TabellaRigheInventario per active article of the chosen warehouse. Saving
' checks the header, writes it, reads back the new Indice, and then InserisciArticoli fills the
' rows with price and stock at the reference date. CaricaInventario reloads the header and
' AggiornaGriglia rebuilds the grid with net price and value. The Modificato flag, checked through
' VerificaModificato, guards closing and starting a new inventory, and Indice.Text decides which
' controls are enabled. Every SQL builder reuses the shared string g_Comando, so building one
' query overwrites any other query still being built.
Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets the price of one inventory row and always clears both purchase discounts, so a price
    ''' typed in the grid counts as already net. A value that ConvertiInNumero turns into 0 is
    ''' stored as NULL. Str always writes a dot as the decimal separator, so 12.5 becomes " 12.5" in
    ''' the SQL whatever the regional settings are.
    ''' </summary>
    Sub InserisciPrezzo(ByVal Indice As Long, ByVal Prezzo As String)
        Dim Comando As New OleDb.OleDbCommand
        g_Comando = "UPDATE TabellaRigheInventario SET "
        If ConvertiInNumero(Prezzo) = 0 Then
            g_Comando = g_Comando & "Prezzo = null, Sconto1Acquisto = null, Sconto2Acquisto = null "
        Else
            g_Comando = g_Comando & "Prezzo = " & Str(ConvertiInNumero(Prezzo)) & ", Sconto1Acquisto = null, Sconto2Acquisto = null  "
        End If
        ' Indice identifies the single TabellaRigheInventario row to change, not the inventory
        ' header.
        g_Comando = g_Comando & "WHERE Indice = " & Val(Indice) & ""
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub



    ''' <summary>
    ''' An empty or zero Indice means an inventory not yet saved. The button then reads "Crea", and
    ''' the reference date, calculation type and warehouse stay editable. Once an Indice exists
    ''' these three are locked, because the rows were already built from them. CancellaInventario
    ''' and the realign buttons are left alone in that branch; CaricaInventario enables
    ''' CancellaInventario itself.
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

        ' With unsaved changes, VerificaModificato may run a full save. The form closes only if it
        ' returns True: Yes with a completed save, or No.
        If Modificato = True Then
            If Not VerificaModificato() Then Exit Sub
        End If

        Me.Close()

    End Sub

    Sub NuovoInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoInventario.Click

        If Modificato = True Then
            If Not VerificaModificato() Then Exit Sub
        End If

        ' PulisciCampi must come first. It sets CodiceInventario and DataInventario, which
        ' ProponiNumeroInventario reads to find the code and year. AggiornaGriglia then runs with
        ' an empty Indice, and Val turns that into 0, so the grid loads no rows.
        PulisciCampi()
        ProponiNumeroInventario()
        AggiornaGriglia()

        DataRiferimentoInventario.Focus()

        ' Reset last, because filling the header boxes fires their change handlers, which set
        ' Modificato.
        Modificato = False
    End Sub

    ''' <summary>
    ''' Saves the header. On a new inventory it then creates all the rows. The steps run in this
    ''' order: validation, confirmation for an existing inventory, header write, identity read, row
    ''' insert, log, reload. Any early exit leaves RegistrazioneCompletata as the caller set it.
    ''' </summary>
    Sub SalvaInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaInventario.Click
        Dim Comando As New OleDb.OleDbCommand
        Dim Reader, Reader1 As OleDb.OleDbDataReader
        Dim Nuovo As Boolean
        ''Nuovo, vero se si sta o inserendo un nuovo inventario, falso se trattasi dell'aggiornamento di un inventario esistente


        If Not ControllaCampi() = True Then Exit Sub

        ' Runs after ControllaCampi, so the reference date is known to be a valid date here.
        If ControllaCorrettezzaDataRiferimento() = False Then Exit Sub

        ''Controllo se si vuole modificare un inventario esistente
        If Not Val(Indice.Text) = 0 Then

            ' Only an inventory that already exists asks for confirmation. A new one is created
            ' without a prompt.
            If MsgBox("Attenzione salvare le modifiche apportate all'inventario visualizzato?", vbYesNo Or vbQuestion) = vbNo Then
                Exit Sub
            End If

        End If

        ControllaSeEsisteNumeroInventario()

        Me.Cursor = Cursors.WaitCursor

        ' The Rosso/Verde pair surrounds only the header write and the read of the new Indice. The
        ' article insert runs after the state is back to Verde.
        If g_ArchivioinCloud = True Then
            Semaforo("Rosso")
        End If

        ' Val("") is 0, so an unsaved inventory finds no row here and takes the INSERT branch.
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
        ' The reader is closed before the same connection runs the write. An OleDb connection
        ' cannot run another command while a reader is open on it.
        Reader.Close()

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        ''Recupera Indice Inserito
        ''Al salvataggio prendo l'indice (perché mi serve per gli articoli e lo stampo sulla videata)
        If Nuovo = True Then

            ' The new Indice is the identity value generated by the INSERT on this connection.
            g_Comando = "Select @@IDENTITY AS Indice"
            Comando.CommandText = g_Comando
            Comando.Connection = ConnessioneDB
            Reader1 = Comando.ExecuteReader()
            If Reader1.HasRows = True Then
                Reader1.Read()
                ' Setting Indice.Text fires Indice_TextChanged, which switches the button to
                ' "Salva" and locks the fields. InserisciArticoli then reads this value as
                ' IndiceInventario for every row.
                Indice.Text = Reader1("Indice")
            End If
            Reader1.Close()

        End If

        If g_ArchivioinCloud = True Then
            Semaforo("Verde")
        End If

        If Nuovo = True Then

            ' Rows are generated only once, when the inventory is created. Later saves keep the
            ' rows that already exist.
            InserisciArticoli()

        End If

        If g_DisabilitaLogOperazioni = False Then
            If Nuovo = True Then
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Creazione inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)
            Else
                ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Modifica inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)
            End If
        End If

        ' Reloads the header and grid from the database and clears Modificato, so the screen shows
        ' what was actually stored.
        CaricaInventario()

        If Nuovo = True And PrezzoMedio.Checked = True Then

            MsgBox("I prezzi d'acquisto degli articoli inseriti sono stati calcolati in base ad una media sugli acquisti effettuati fino al " & DataRiferimentoInventario.Text & "", MsgBoxStyle.Information)

        End If

        ' Set only at the end of a full save. VerificaModificato reads it to learn whether the
        ' save it triggered went through.
        RegistrazioneCompletata = True
        Modificato = False
        SalvaInventario.Enabled = False
        Me.Cursor = Cursors.Default


        ' The closing dialog is shown modally after the cursor is restored.
        F_MsgBox.ShowDialog()


    End Sub

    ''' <summary>
    ''' Builds one TabellaRigheInventario row for each active article of the warehouse that moves
    ''' stock. The quantity at the reference date is computed in one of two ways. Locally, each
    ''' INSERT runs at once and CalcolaQtaArticoloAData supplies the quantity. In the cloud archive,
    ''' the statements use subqueries for the quantity and are sent in batches of 100. The progress
    ''' bar maximum, taken from a count query with the same filter, also drives the last batch.
    ''' </summary>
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

        ' QueryArticoli collects the statements for the cloud batches. Contatore counts all
        ' statements; Contatore1 counts those in the batch still pending.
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
            If Not IsDBNull(Reader("TotaleArticoli")) Then
                ' The count must match the rows the second query returns. The final cloud batch is
                ' flushed on the basis of this maximum.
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

        If g_ArchivioinCloud = True Then
            ' In the cloud archive, NULL loads and unloads are turned into 0 for the duration of
            ' the insert. Otherwise sum(Carica) - sum(Scarica) in the subqueries would give NULL
            ' whenever one of the two columns holds only NULLs for an article.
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

        ' Same FROM and WHERE as the count query above. The filter on
        ' TabellaMagazziniAssociataArticoli keeps only articles linked to this warehouse and
        ' active there.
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
                ' The local form is INSERT ... VALUES (...). The cloud form is INSERT ... SELECT,
                ' so the two quantity columns can be scalar subqueries, and it has no closing
                ' parenthesis.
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
                ' Descrizione255 holds the first 255 characters of the description.
                ' AggiornaGriglia filters and sorts on this column.
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Reader1("Descrizione"), 1, 255)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(Reader1("UM")) & "', "
                ' With DaListino, the price is the article's PrezzoAcquisto. With Medio, it is the
                ' weighted average up to the reference date, computed only for articles that have
                ' a PrezzoAcquisto. An average of 0 or less is stored as NULL.
                If PrezzoDaListino.Checked = True Then
                    If Not IsDBNull(Reader1("PrezzoAcquisto")) Then
                        g_Comando = g_Comando & "" & Str(Reader1("PrezzoAcquisto")) & ", "
                    Else
                        g_Comando = g_Comando & "null, "
                    End If
                Else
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
                ' The article's discounts are copied only when the price comes from the list. An
                ' average price is stored without discounts.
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

                If g_ArchivioinCloud = False Then
                    ' CalcolaQtaArticoloAData builds its own query in the shared g_Comando. The
                    ' INSERT built so far is therefore saved in PrimaParte and put back after the
                    ' call.
                    PrimaParte = g_Comando
                    QtaArticolo = CalcolaQtaArticoloAData(Reader1("Codice"), DateValue(DataRiferimentoInventario.Text))
                    g_Comando = PrimaParte
                    ' A zero balance is stored as NULL. QtaEffettiva starts equal to the computed
                    ' Qta, and the user then corrects it in the grid.
                    If Not QtaArticolo = 0 Then
                        g_Comando = g_Comando & "" & Str(QtaArticolo) & ", "
                        g_Comando = g_Comando & "" & Str(QtaArticolo) & " "
                    Else
                        g_Comando = g_Comando & "null, "
                        g_Comando = g_Comando & "null "
                    End If
                Else
                    ' The same balance as CalcolaQtaArticoloAData, computed by the server: loads
                    ' minus unloads up to the reference date in this warehouse. It is written
                    ' twice, once for Qta and once for QtaEffettiva.
                    g_Comando = g_Comando & "(Select sum(Carica) - sum(Scarica) from TabellaMovimentiArticoli " & _
                    "where Codice = '" & ConvertiInStringa(Reader1("Codice")) & "' and DataRiferimentoMovimentoArticoli <= datevalue('" & DateValue(DataRiferimentoInventario.Text) & "') " & _
                    "and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "'), "
                    g_Comando = g_Comando & "(Select sum(Carica) - sum(Scarica) from TabellaMovimentiArticoli " & _
                    "where Codice = '" & ConvertiInStringa(Reader1("Codice")) & "' and DataRiferimentoMovimentoArticoli <= datevalue('" & DateValue(DataRiferimentoInventario.Text) & "') " & _
                    "and CodiceMagazzino = '" & ConvertiInStringa(CodiceMagazzino.Text) & "') "
                End If

                If g_ArchivioinCloud = False Then
                    g_Comando = g_Comando & ") "
                End If

                ' The statement is appended with a ";" separator. In local mode the text keeps
                ' growing, but only the single statement is executed.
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
                    ' Cloud batches go out every 100 statements. The else branch sends the
                    ' remainder. With a maximum of 250, batches leave at 100 and 200; then 250 -
                    ' 50 = 200, and at Contatore 250 Contatore1 equals 50, so the last 50 are
                    ' sent. With a maximum of 300 the remainder is 0, and the Mod 100 branch
                    ' already sends statement 300.
                    If Contatore Mod 100 = 0 Then
                        QueryArticoli = TraduciQueryPerSQL(QueryArticoli)
                        Comando_3.CommandText = QueryArticoli
                        Comando_3.Connection = ConnessioneDB
                        Comando_3.ExecuteNonQuery()
                        Comando_3.Dispose()
                        QueryArticoli = ""
                        Contatore1 = 0
                    Else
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
                ' DoEvents lets the label and bar repaint during a long loop. It also lets other
                ' queued events of the form run meanwhile.
                System.Windows.Forms.Application.DoEvents()

            Loop
        End If
        Reader1.Close()


        If g_ArchivioinCloud = True Then
            ' Turns the temporary zeros back into NULL. Any load or unload that was 0 before the
            ' insert also becomes NULL.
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
    ''' Returns the stock of an article at a date: all loads minus all unloads dated up to Data
    ''' inclusive, in the warehouse shown in CodiceMagazzino. NULL sums count as 0. For example,
    ''' loads of 10 and 5 and one unload of 3 give 12. It overwrites g_Comando, which callers that
    ''' are building a query must save first.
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

        ' The reader is closed after the result is taken. The command object is not disposed here.
        CalcolaQtaArticoloAData = TotaleCarico - TotaleScarico
        ReaderLoc.Close()

    End Function

    ''' <summary>
    ''' Writes the actual quantity of one inventory row (twin of InserisciPrezzo). An empty or zero
    ''' quantity is stored as NULL.
    ''' </summary>
    Sub InserisciQtaEffettiva(ByVal Indice As Long, ByVal Qta As String)
        Dim Comando As New OleDb.OleDbCommand
        ' OleDb binds "?" placeholders by position, not by name. The parameters must be added in
        ' the same order as the placeholders: QtaEffettiva first, then Indice.
        Comando.CommandText = "UPDATE TabellaRigheInventario SET QtaEffettiva = ? WHERE Indice = ?"
        If ConvertiInNumero(Qta) = 0 Then
            Comando.Parameters.AddWithValue("QtaEffettiva", DBNull.Value)
        Else
            Comando.Parameters.AddWithValue("QtaEffettiva", ConvertiInNumero(Qta))
        End If
        Comando.Parameters.AddWithValue("Indice", Indice)
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the grid with the rows of the loaded inventory, filtered by the search boxes. The
    ''' columns keep the names of the TabellaRigheInventario fields, because StampaInventario builds
    ''' its ORDER BY from them: 0 Indice, 1 Codice, 2 Descrizione, 3 UM, 4 Prezzo, 5 Sconto1Acquisto,
    ''' 6 Sconto2Acquisto, 7 net price, 8 ValoreIva, 9 TipoCalcolo, 10 Qta (at the reference date),
    ''' 11 QtaEffettiva, 12 value.
    ''' </summary>
    Public Sub AggiornaGriglia()
        Dim Comando As New OleDb.OleDbCommand
        Dim Sql As String

        Griglia.Visible = False
        ' Clears the data source, rows and columns, so the columns are rebuilt from scratch on
        ' every call. The grid stays hidden while it is rebuilt.
        Griglia.DataSource = Nothing : Griglia.RowCount = 1 : Griglia.CurrentCell = Nothing : Griglia.ColumnCount = 0 : Griglia.Refresh()
        Griglia.AutoGenerateColumns = False

        Sql = "Select * FROM TabellaRigheInventario WHERE IndiceInventario = ? "
        ' Each filter added below appends its placeholder to Sql and its parameter to Comando in
        ' the same step. This keeps the positional order that OleDb binds by.
        Comando.Parameters.AddWithValue("IndiceInventario", CLng(Val(Indice.Text)))

        ' The three search modes, as in F_Magazzino: prefix, anywhere, exact.
        Dim Confronto As String = " = ? "
        Dim Modello As String = "{0}"
        ' If both options are checked, the later assignment wins, so matching anywhere takes
        ' priority. Typing AB gives like 'AB%' for initials, like '%AB%' for anywhere, and = 'AB'
        ' otherwise.
        If CercaIniziali.Checked Then Confronto = " like ? " : Modello = "{0}%"
        If CercaInQualunqueParte.Checked Then Confronto = " like ? " : Modello = "%{0}%"
        If Codice.Text <> "" Then
            Sql = Sql & " and Codice" & Confronto
            Comando.Parameters.AddWithValue("Codice", String.Format(Modello, Codice.Text))
        End If
        If Descrizione.Text <> "" Then
            Sql = Sql & " and Descrizione255" & Confronto
            Comando.Parameters.AddWithValue("Descrizione", String.Format(Modello, Descrizione.Text))
        End If
        If Trim(CodiceAggiuntivo.Text) <> "" Then
            ' Codice is matched through the barcode table, so the grid shows rows whose article
            ' has a matching additional code.
            Sql = Sql & " and Codice in (Select CodiceArticoloAssociato from TabellaCodiciABarre where CodiceABarre" & Confronto & ") "
            Comando.Parameters.AddWithValue("CodiceABarre", String.Format(Modello, CodiceAggiuntivo.Text))
        End If
        ' The group fields belong to the item, so they are matched through TabellaArticoli.
        Dim Campi() As ComboBox = {Campo1, Campo2, Campo3, Campo4}
        For n As Integer = 0 To 3
            If Campi(n).Text <> "" Then
                ' CampoN is a field of the article, not of the inventory row, so the filter goes
                ' through a subquery on TabellaArticoli.
                Sql = Sql & " and Codice in (Select Codice from TabellaArticoli where Campo" & (n + 1) & " = ?) "
                Comando.Parameters.AddWithValue("Campo" & (n + 1), Campi(n).Text)
            End If
        Next
        Sql = Sql & " ORDER BY Descrizione255 "

        If g_ArchivioinCloud = True Then Sql = TraduciQueryPerSQL(Sql)
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB

        Try
            Dim Tabella As New DataSet
            Dim Adattatore As New OleDb.OleDbDataAdapter(Comando)
            Adattatore.Fill(Tabella, "TabellaRigheInventario")

            ' Net price and value are computed here: discounts in cascade on the price.
            Dim Righe As DataTable = Tabella.Tables("TabellaRigheInventario")
            Righe.Columns.Add("PrezzoNetto", GetType(Double))
            Righe.Columns.Add("Valore", GetType(Double))
            For Each Riga As DataRow In Righe.Rows
                ' DBNull in price, discounts or actual quantity counts as 0. An empty QtaEffettiva
                ' therefore gives a value of 0.
                Dim Prezzo As Double = IIf(IsDBNull(Riga("Prezzo")), 0, Riga("Prezzo"))
                Dim S1 As Double = IIf(IsDBNull(Riga("Sconto1Acquisto")), 0, Riga("Sconto1Acquisto"))
                Dim S2 As Double = IIf(IsDBNull(Riga("Sconto2Acquisto")), 0, Riga("Sconto2Acquisto"))
                Dim Q As Double = IIf(IsDBNull(Riga("QtaEffettiva")), 0, Riga("QtaEffettiva"))
                ' The discounts apply in cascade. Price 100 with 10 and 5 gives 90 and then 85.5;
                ' with a QtaEffettiva of 4 the value is 342. The value uses QtaEffettiva, not Qta.
                Dim Netto As Double = (Prezzo - Prezzo / 100 * S1)
                Netto = Netto - Netto / 100 * S2
                Riga("PrezzoNetto") = Netto
                Riga("Valore") = Netto * Q
            Next

            Dim Colonne(12) As DataGridViewTextBoxColumn
            ' These names must match the DataTable columns, including the two computed above,
            ' because DataPropertyName binds each column by name.
            Dim Nomi() As String = {"Indice", "Codice", "Descrizione", "UM", "Prezzo", "Sconto1Acquisto", "Sconto2Acquisto", "PrezzoNetto", "ValoreIva", "TipoCalcolo", "Qta", "QtaEffettiva", "Valore"}
            Dim Titoli() As String = {"Indice", "Codice", "Descrizione", "UM", "Prezzo", "Sc.1", "Sc.2", "Netto", "Iva", "Calcolo", "Q.tà al ...", "Q.tà effettiva", "Valore"}
            Dim Larghezze() As Integer = {50, 120, 280, 45, 85, 50, 50, 85, 45, 75, 95, 95, 95}
            For n As Integer = 0 To 12
                Colonne(n) = New DataGridViewTextBoxColumn
                Colonne(n).DataPropertyName = Nomi(n)
                Colonne(n).Name = Nomi(n)
                Colonne(n).HeaderText = Titoli(n)
                Colonne(n).Width = Larghezze(n)
                Select Case n
                    ' Price, net and value columns use g_DecimaliPrezzo decimals. The two quantity
                    ' columns take g_DecimaliQta just below.
                    Case 4, 7, 12
                        Colonne(n).DefaultCellStyle.Format = "N" & g_DecimaliPrezzo
                        Colonne(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case 5, 6, 8, 10, 11
                        Colonne(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
                If n = 10 Or n = 11 Then Colonne(n).DefaultCellStyle.Format = "N" & g_DecimaliQta
                Griglia.Columns.Insert(n, Colonne(n))
            Next
            ' The actual quantity column is tinted as the one the user fills in.
            Colonne(11).DefaultCellStyle.BackColor = Color.LightYellow
            ' Descrizione stretches with the form, as F_Inventario_Resize expects.
            ColumnDescrizione = Colonne(2)
            ' Descrizione grows with the form beyond a 1280-pixel width, never below 150. At 1280
            ' it is 280; at 1400 it is 400.
            ColumnDescrizione.Width = Math.Max(150, Me.Width - 1280 + 280)

            Griglia.DataSource = Righe.DefaultView

        Catch ex As Exception
            ' On an error, the grid is shown again with no columns and the method stops. The
            ' totals and the row count are not updated.
            MessageBox.Show(ex.Message)
            Griglia.Visible = True
            Exit Sub
        End Try

        ' Indice stays in the grid, hidden, so each row still carries the key that the price and
        ' quantity updates need.
        Griglia.Columns(0).Visible = False
        If IsDateCris(DataRiferimentoInventario.Text) Then
            ' The heading shows the reference date only when the date text is valid.
            Griglia.Columns(10).HeaderText = "Q.tà al " & DataRiferimentoInventario.Text
        End If

        ' The saved sort of this grid (ColumnHeaderMouseClick) is applied again.
        Dim ColonnaOrdinata As Integer = CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Colonna")
        ' A saved column index of 0 counts as no sort, so the hidden Indice column is never sorted
        ' on reload.
        If ColonnaOrdinata > 0 And ColonnaOrdinata < Griglia.ColumnCount Then
            Griglia.Sort(Griglia.Columns(ColonnaOrdinata), CaricaOrdinamentoGriglia(Me.Name, Griglia.Name, "Ordinamento"))
        End If

        ' The total value is recalculated by calling the click handler directly with placeholder
        ' arguments.
        CalcolaValoreInventario_Click("", AcceptButton)
        LabelNumeroArticoli.Text = "Articoli: " & Griglia.RowCount
        Griglia.Visible = True
        Griglia.ClearSelection()
        IndiceSelezione.Text = ""
    End Sub

    ''' <summary>
    ''' Resets the header to a new, unsaved inventory of the current warehouse.
    ''' </summary>
    Public Sub PulisciCampi()
        Indice.Text = ""
        IndiceSelezione.Text = ""
        CodiceInventario.Text = "INV"
        TipoInventario.Text = "Inventario"
        NumeroInventario.Text = ""
        ' Both dates default to today. DataInventario also sets the year that
        ' ProponiNumeroInventario uses.
        DataInventario.Text = Now.Date
        DataRiferimentoInventario.Text = Now.Date
        Annotazioni.Text = ""
        Valore.Text = ""
        ValoreArticoliMaggioriDiZero.Text = ""
        PrezzoDaListino.Checked = True
        ' The warehouse defaults to the global current one. ControllaCampi rejects it if it is
        ' empty or "Tutti".
        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino
        RegistrazioneCompletata = False
        ' Set after the boxes are filled, because their change handlers set Modificato.
        Modificato = False
    End Sub

    ''' <summary>
    ''' Loads the header of the inventory whose Indice is in Indice.Text, then its rows.
    ''' </summary>
    Public Sub CaricaInventario()
        Dim Comando As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader

        Comando.CommandText = "Select * from TabellaInventario where Indice = ?"
        Comando.Parameters.AddWithValue("Indice", CLng(Val(Indice.Text)))
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader
        If Reader.HasRows Then
            Reader.Read()
            ' IIf evaluates both branches, but it takes the reader value only when it is not
            ' DBNull, so NULL columns show as empty text.
            CodiceInventario.Text = IIf(IsDBNull(Reader("CodiceInventario")), "", Reader("CodiceInventario"))
            TipoInventario.Text = IIf(IsDBNull(Reader("TipoInventario")), "", Reader("TipoInventario"))
            NumeroInventario.Text = IIf(IsDBNull(Reader("NumeroInventario")), "", Reader("NumeroInventario"))
            If Not IsDBNull(Reader("DataInventario")) Then DataInventario.Text = CDate(Reader("DataInventario")).ToShortDateString
            If Not IsDBNull(Reader("DataRiferimentoInventario")) Then DataRiferimentoInventario.Text = CDate(Reader("DataRiferimentoInventario")).ToShortDateString
            Annotazioni.Text = IIf(IsDBNull(Reader("Annotazioni")), "", Reader("Annotazioni"))
            ' Only a stored "Medio" selects the average price. NULL or any other text falls back
            ' to list price.
            If IIf(IsDBNull(Reader("TipoCalcolo")), "", Reader("TipoCalcolo")) = "Medio" Then
                PrezzoMedio.Checked = True
            Else
                PrezzoDaListino.Checked = True
            End If
            If Not IsDBNull(Reader("CodiceMagazzino")) Then
                ' A warehouse code in the list is selected by index. A code missing from the list
                ' is still shown as text.
                If CodiceMagazzino.Items.Contains(Reader("CodiceMagazzino")) Then
                    CodiceMagazzino.SelectedIndex = CodiceMagazzino.Items.IndexOf(Reader("CodiceMagazzino"))
                Else
                    CodiceMagazzino.Text = Reader("CodiceMagazzino")
                End If
            End If
        End If
        Reader.Close()
        Comando.Dispose()

        ' The grid is rebuilt after the header, so the quantity heading picks up the reference
        ' date just loaded.
        AggiornaGriglia()

        ' Loading fills the header boxes, whose TextChanged handlers set Modificato.
        Modificato = False
        SalvaInventario.Enabled = False
        CancellaInventario.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks whether to save unsaved changes. True lets the caller go on: Yes with a successful
    ''' save, or No. Cancel, or a save that stopped, returns False.
    ''' </summary>
    Public Function VerificaModificato() As Boolean
        ' False is the default, so Cancel, with its empty case, returns False.
        VerificaModificato = False
        Select Case MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                ' Reset before the save, so a save that stops early leaves it False and the caller
                ' stays put.
                RegistrazioneCompletata = False
                SalvaInventario_Click("", AcceptButton)
                VerificaModificato = RegistrazioneCompletata
            Case MsgBoxResult.No
                VerificaModificato = True
            Case MsgBoxResult.Cancel
        End Select
    End Function

    ''' <summary>
    ''' Proposes the next free number for the code and the year of DataInventario.
    ''' </summary>
    Public Sub ProponiNumeroInventario()
        Dim Comando As New OleDb.OleDbCommand
        Dim Reader As OleDb.OleDbDataReader
        ' The current year is used when DataInventario is not a valid date.
        Dim Anno As Integer = Now.Year
        If IsDateCris(DataInventario.Text) Then Anno = Year(DateValue(DataInventario.Text))

        ' Sorting descending puts the highest number for this code and year on the first row. A
        ' highest number of 7 proposes 8; no rows proposes 1.
        Comando.CommandText = "Select NumeroInventario from TabellaInventario where CodiceInventario = ? and year(DataInventario) = ? order by NumeroInventario desc"
        Comando.Parameters.AddWithValue("CodiceInventario", CodiceInventario.Text)
        Comando.Parameters.AddWithValue("Anno", Anno)
        Comando.Connection = ConnessioneDB
        Reader = Comando.ExecuteReader
        NumeroInventario.Text = 1
        If Reader.HasRows Then
            Reader.Read()
            If Not IsDBNull(Reader("NumeroInventario")) Then NumeroInventario.Text = Val(Reader("NumeroInventario")) + 1
        End If
        Reader.Close()
        Comando.Dispose()
    End Sub

    ''' <summary>
    ''' Checks the header before saving. The first failing check shows a message, puts the focus
    ''' on the field and returns False.
    ''' </summary>
    Public Function ControllaCampi() As Boolean
        ControllaCampi = False
        ' The checks run in order and stop at the first failure: number greater than 0, inventory
        ' date, reference date, and warehouse.
        If Val(NumeroInventario.Text) <= 0 Then
            MsgBox("Attenzione, inserire il numero dell'inventario!", MsgBoxStyle.Exclamation)
            NumeroInventario.Focus()
            Exit Function
        End If
        If Not IsDateCris(DataInventario.Text) Then
            MsgBox("Attenzione, inserire la data dell'inventario!", MsgBoxStyle.Exclamation)
            DataInventario.Focus()
            Exit Function
        End If
        If Not IsDateCris(DataRiferimentoInventario.Text) Then
            MsgBox("Attenzione, inserire la data di riferimento dell'inventario!", MsgBoxStyle.Exclamation)
            DataRiferimentoInventario.Focus()
            Exit Function
        End If
        ' The rows and quantities are per warehouse, so an empty warehouse or "Tutti" is rejected.
        If Trim(CodiceMagazzino.Text) = "" Or CodiceMagazzino.Text = "Tutti" Then
            MsgBox("Attenzione, selezionare il magazzino!", MsgBoxStyle.Exclamation)
            ' The focus goes to the description box Magazzino, not to CodiceMagazzino.
            Magazzino.Focus()
            Exit Function
        End If
        ControllaCampi = True
    End Function

End Class
