Imports System.Data.OleDb
Imports System.Windows.Forms


Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the item movements of the document shown on the form. It first reads the old
    ''' creation date, then deletes every stored movement row for this index and document code, then
    ''' inserts one row for each qualifying grid line. Without the cloud archive, each delete and
    ''' each insert is run at once and followed by AggiornaSaldoArticolo. With the cloud archive,
    ''' the inserts are gathered into one batch, and the touched article codes are collected in
    ''' VArticoloPerRiallineamentiCloud so they can be flagged and realigned at the end.
    ''' </summary>
    Public Sub AggiornaTabellaMovimentiArticoli()

        Dim NuovaConnessione As OleDbCommand
        Dim i, j As Integer
        Dim AppImponibile, AppQta, AppPrezzoUnitario, AppIvaArticolo, AppSconto1, AppSconto2 As Double
        Dim Codice As String
        Dim CodiceIva As String
        Dim CodiceAnagraficaCalcolata As String
        Dim CodiceMagazzinoMovimento As String
        Dim DataAggiornamento As String = ""
        Dim IndiceMovimento As Long
        Dim QuerySQL As String = ""

        Dim Comando As New OleDbCommand()
        Dim Comando2 As New OleDbCommand()
        Dim Cursore, Cursore2 As OleDbDataReader

        ' The computed code is used later to decide whether CodiceAnagrafica is written to each
        ' movement row or left empty.
        CodiceAnagraficaCalcolata = CalcolaCodiceAnagrafica()

        ' controllo se esiste gia un record con lo stesso indice e codice documento
        g_Comando = "SELECT DataCreazione from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) _
        & " and CodiceDocumento = '" & FunzioniGenerali.ConvertiInStringa(CodiceDocumento.Text) & "'"

        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Cursore = Comando.ExecuteReader()

        ' Only the first matching row's DataCreazione is kept. With no rows, DataAggiornamento
        ' stays empty, so IsDateCris fails later and today's date becomes the creation date.
        If Cursore.HasRows Then
            Cursore.Read()
            ' se il record esiste mantengo la sua data di creazione originale nella nuova registrazione
            DataAggiornamento = Cursore("DataCreazione")
        End If

        ' The first reader is closed before Comando is given a new query on the same connection.
        Cursore.Close()

        NuovaConnessione = New OleDbCommand()
        ' j is the last filled slot in VArticoloPerRiallineamentiCloud. It starts at 0 and is
        ' raised before each write, so codes fill slots 1, 2, 3 and on. The insert loop carries on
        ' from where the delete loop stopped.
        j = 0

        ' aggiorno la tabella di appoggio dei riallineamenti in cloud
        If g_ArchivioinCloud Then

            ' The code vector is emptied first, so codes from an earlier save are not flagged
            ' again. The scans below stop at the first empty slot.
            PulisciVettoreArticoloPerRiallineamentiCloud()

        End If

        g_Comando = "SELECT Indice, Codice, CodiceMagazzino from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) _
        & " and CodiceDocumento = '" & FunzioniGenerali.ConvertiInStringa(CodiceDocumento.Text) & "'"


        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Cursore2 = Comando.ExecuteReader()

        Try

        ' Each old movement row is deleted by its own Indice through a second command, while this
        ' reader is still walking the result.
        If Cursore2.HasRows Then

            Do While Cursore2.Read

                j = j + 1

                ' cancello la registrazione precedentemente salvata
                IndiceMovimento = Cursore2("Indice")
                Codice = Cursore2("Codice")
                CodiceMagazzinoMovimento = Cursore2("CodiceMagazzino")

                NuovaConnessione.CommandText = "DELETE from TabellaMovimentiArticoli where Indice = " & Val(IndiceMovimento) & " "
                NuovaConnessione.Connection = ConnessioneDB
                NuovaConnessione.ExecuteNonQuery()
                NuovaConnessione.Dispose()

                ' Locally, the balance is recomputed once the row is gone, for that article and
                ' its stored warehouse. In the cloud case the code is only recorded, with no
                ' duplicate check, so a code with several old rows takes several slots.
                If Not g_ArchivioinCloud Then
                    'aggiorno la tabella degli articoli
                    FunzioniGenerali.AggiornaSaldoArticolo(Codice, CodiceMagazzinoMovimento)
                Else

                    ' salvo l'articolo che serve poi al riallineamento della giacenza nella tabella di archivio in cloud
                    VArticoloPerRiallineamentiCloud(j, 1) = Codice

                    ' Lets the form process pending window messages while the loop runs.
                    Application.DoEvents()

                End If

            Loop

        End If

        Finally
            ' The reader is closed even if a delete throws, and the exception still propagates.
            Cursore2.Close()
        End Try

        'Qui inizio a salvare le nuove righe di movimento articoli
        For i = 0 To (Righe.RowCount - 2)

            ' The grid's last row is left out of the loop. Cell 0 holds the article code.
            Codice = FunzioniGenerali.ConvertiInStringa(Righe.Rows(i).Cells(0).Value)

            ' Only rows whose NumColArticolo cell equals 1 produce a movement.
            If (Righe.Rows(i).Cells(NumColArticolo).Value = 1) Then

                ' Articles that do not move stock are skipped, and so are rows whose cell 4 value
                ' is negative. Cell 4 is also the source of the unit price below.
                If (FunzioniGenerali.ArticoloCheNonMovimentaMagazzino(Codice) = False) And FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(4).Value) >= 0 Then

                    AppQta = FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(3).Value)

                    CodiceIva = FunzioniGenerali.ConvertiInStringa(Righe.Rows(i).Cells(9).Value)

                    AppIvaArticolo = FunzioniGenerali.TrovaValoreCodiceIva(CodiceIva)

                    AppSconto1 = FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(7).Value)

                    AppSconto2 = FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(8).Value)

                    AppImponibile = FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(NumColImponibile).Value)

                    ' When prices include VAT, the VAT is taken out of the cell 4 price using the
                    ' rate looked up from the row's VAT code in cell 9.
                    If Not IvaInclusa.Checked Then

                        AppPrezzoUnitario = FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(4).Value)

                    Else

                        AppPrezzoUnitario = FunzioniGenerali.SottraiIva(FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(4).Value), AppIvaArticolo)

                    End If

                    ' The 36 columns listed here must match the VALUES appended below one for one,
                    ' in the same order. Adding a column needs a value at the same position.
                    g_Comando = "INSERT INTO TabellaMovimentiArticoli " _
                                        & "(IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, " _
                                        & "TipoDocumento, NumeroDocumento, SerieDocumento, " _
                                        & "DataDocumento, IndiceAnagrafica, CodiceAnagrafica, " _
                                        & "RagioneSociale, Indirizzo, Cap, Comune, Provincia, " _
                                        & "PartitaIva, CodiceFiscale, Codice, Descrizione, " _
                                        & "UM, Qta, PrezzoUnitario, PrezzoTotale, " _
                                        & "CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, " _
                                        & "OrdinaAFornitore, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, " _
                                        & "ScadenzaLotto, TotaleEvasi, TipoMovimento) "

                    g_Comando = g_Comando & "VALUES ("

                    g_Comando = g_Comando & "" & Val(Indice.Text) & ", "

                    ' A re-save keeps the creation date of the rows it has just deleted.
                    ' DataModifica, on the next value, is always today.
                    If IsDateCris(DataAggiornamento) Then
                        g_Comando = g_Comando & "'" & DateValue(DataAggiornamento) & "', "

                    Else
                        g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "

                    End If

                    g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceDocumento.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(TipoDocumento.Text) & "', "

                    g_Comando = g_Comando & "" & Val(NumeroDocumento.Text) & ", "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(SerieDocumento.Text) & "', "

                    g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "

                    g_Comando = g_Comando & "" & Val(IndiceAnagrafica.Text) & ", "

                    ' When the customer code equals the computed code and there is no company
                    ' name, an empty code is stored instead.
                    If CodiceAnagrafica.Text = CodiceAnagraficaCalcolata And RagioneSociale.Text = "" Then
                        g_Comando = g_Comando & "'', "

                    Else
                        g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceAnagrafica.Text) & "', "

                    End If

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(RagioneSociale.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Indirizzo.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Cap.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Comune.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Provincia.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(PartitaIva.Text) & "', "

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(CodiceFiscale.Text) & "', "

                    g_Comando = g_Comando & "'" & Codice & "',"

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Righe.Rows(i).Cells(1).Value) & "',"

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Righe.Rows(i).Cells(2).Value) & "',"

                    ' Str always writes a period as the decimal separator, whatever the culture,
                    ' and puts a leading space before non-negative numbers. For example, Str(2.5)
                    ' gives " 2.5", which the SQL text accepts as a number.
                    g_Comando = g_Comando & "" & Str(AppQta) & ","

                    ' PrezzoUnitario stores the unit price after both row discounts are applied by
                    ' CalcolaSconto. PrezzoTotale stores the taxable amount from the grid.
                    g_Comando = g_Comando & "" & Str(CalcolaSconto(AppPrezzoUnitario, AppSconto1, AppSconto2)) & ","

                    g_Comando = g_Comando & "" & Str(AppImponibile) & ","

                    g_Comando = g_Comando & "'" & CodiceIva & "',"

                    g_Comando = g_Comando & "" & Str(AppIvaArticolo) & ","

                    ' Each of the five quantity columns gets the row quantity when its checkbox is
                    ' ticked, and null otherwise. More than one can be filled for the same row.
                    If Scarica.Checked = True Then
                        g_Comando = g_Comando & "" & Str(AppQta) & ","
                    Else
                        g_Comando = g_Comando & "null,"
                    End If

                    If Carica.Checked = True Then
                        g_Comando = g_Comando & "" & Str(AppQta) & ","
                    Else
                        g_Comando = g_Comando & "null,"
                    End If

                    If Impegna.Checked = True Then
                        g_Comando = g_Comando & "" & Str(AppQta) & ","
                    Else
                        g_Comando = g_Comando & "null,"
                    End If

                    If OrdinaPerCliente.Checked = True Then
                        g_Comando = g_Comando & "" & Str(AppQta) & ","
                    Else
                        g_Comando = g_Comando & "null,"
                    End If

                    If OrdinaAFornitore.Checked = True Then
                        g_Comando = g_Comando & "" & Str(AppQta) & ","
                    Else
                        g_Comando = g_Comando & "null,"
                    End If

                    ' nella annotazione movimenti articoli memorizzo la data di riferimento che trasporta la data di riferimento del carico/scarico ordini o impegni
                    If DaTerzi.Checked Then
                        ' For documents marked DaTerzi, the movement carries the form's reference
                        ' date. Otherwise it carries the document date.
                        g_Comando = g_Comando & "'" & DateValue(DataRiferimento.Text) & "', "
                    Else
                        g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "
                    End If

                    ' Only the first two characters of the shown warehouse text are stored. For
                    ' example, "01 Sede" gives "01". The same expression is repeated for the
                    ' balance update, so both must change together.
                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Mid(Righe.Rows(i).Cells(NumColCodiceMagazzino).FormattedValue, 1, 2)) & "',"

                    g_Comando = g_Comando & "'" & FunzioniGenerali.ConvertiInStringa(Righe.Rows(i).Cells(NumColNumeroLotto).FormattedValue) & "',"

                    ' A lot expiry that is not a valid date is stored as Null. Likewise, on the
                    ' next value, a fulfilled quantity of zero or less is stored as Null.
                    If FunzioniGenerali.IsDateCris(Righe.Rows(i).Cells(NumColScadenzaLotto).FormattedValue) Then
                        g_Comando = g_Comando & "'" & DateValue(FunzioniGenerali.ConvertiInStringa(Righe.Rows(i).Cells(NumColScadenzaLotto).FormattedValue)) & "', "
                    Else
                        g_Comando = g_Comando & "Null, "
                    End If

                    If FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(NumColEvaso).FormattedValue) > 0 Then
                        g_Comando = g_Comando & "" & Str(FunzioniGenerali.ConvertiInNumeroPerDB(Righe.Rows(i).Cells(NumColEvaso).FormattedValue)) & ", "
                    Else
                        g_Comando = g_Comando & "Null, "
                    End If

                    ' Every row written here is tagged with TipoMovimento 'Documento'.
                    g_Comando = g_Comando & "'Documento' "

                    g_Comando = g_Comando & ")"

                    ' Locally, each row is inserted and its article balance updated before the
                    ' next grid row is handled.
                    If Not g_ArchivioinCloud Then

                        Comando.CommandText = g_Comando
                        Comando.Connection = ConnessioneDB
                        Comando.ExecuteNonQuery()
                        Comando.Dispose()

                        FunzioniGenerali.AggiornaSaldoArticolo(Codice, FunzioniGenerali.ConvertiInStringa(Mid(Righe.Rows(i).Cells(NumColCodiceMagazzino).FormattedValue, 1, 2)))

                    Else

                        ' imposto la query per salvare subito il movimento di magazzino da riallineare
                        QuerySQL = QuerySQL & g_Comando & ";"

                        ' The statement has already been appended with a ';' to the batch. The
                        ' scan looks from slot 1 up to the first empty slot, or up to 5000, to see
                        ' whether this code is already listed.
                        Dim Inserito As Boolean = False
                        Dim x As Integer 'mi servira' per cercare velocemente alcuni codici stesso movimento duplicato

                        ' devo veridicare che l'articolo non sia gia stato inserito nella tabella dei riallineamenti
                        For x = 1 To 5000

                            If VArticoloPerRiallineamentiCloud(x, 1) <> "" Then

                                If VArticoloPerRiallineamentiCloud(x, 1) = Codice Then

                                    Inserito = True

                                    Exit For

                                End If
                            Else

                                Exit For

                            End If

                        Next

                        ' A new code goes into the next free slot after any codes left by the
                        ' delete loop.
                        If Inserito = False Then

                            j = j + 1
                            VArticoloPerRiallineamentiCloud(j, 1) = Codice

                        End If

                    End If

                End If

            End If

        Next

        ' aggiorno la tabella dei movimenti di magazzino e preparo tutti gli articolo in modo che vengano aggiornati
        ' in cloud gli stati di riallineamento delle giacenze non alliaenate

        ' aggiorno tutti gli articoli allineando anche la giacenza
        If g_ArchivioinCloud And QuerySQL <> "" Then

            ' The batch runs only in the cloud case and only if at least one row qualified. It is
            ' passed through TraduciQueryPerSQL and then executed in a single call.
            QuerySQL = TraduciQueryPerSQL(QuerySQL)
            Comando2.CommandText = QuerySQL
            Comando2.Connection = ConnessioneDB
            Comando2.ExecuteNonQuery()
            Comando2.Dispose()

        End If

        If g_ArchivioinCloud Then

            ' The collected codes are flagged first, so the realignment that follows can act on
            ' them.
            ImpostaArticoliDaRialliearePerCloud()

            'aggiorno le giacenze del catalogo articoli tramite la tabella temporanea salvata precedentemente
            RiallineaTutteLeGiacenzeInCloud("", True)

        End If

    End Sub

    ''' <summary>
    ''' Marks every code collected in VArticoloPerRiallineamentiCloud for stock realignment. For
    ''' each code it flags both the article table and the warehouse association table, and it sends
    ''' all the updates as one translated batch. The scan stops at the first empty slot, so the
    ''' slots must be filled in order from 1 with no gaps. A code listed twice simply sets the same
    ''' flags again.
    ''' </summary>
    Public Sub ImpostaArticoliDaRialliearePerCloud()

        Dim Comando As New OleDbCommand()
        Dim QuerySQL As String = ""
        Dim j As Integer

        For j = 1 To 5000

            If VArticoloPerRiallineamentiCloud(j, 1) <> "" Then

                ' imposto la giacenza articolo nella anagrafica articoli per il riallineamento
                g_Comando = "UPDATE TabellaArticoli SET "

                g_Comando = g_Comando & "RiallineaGiacenzePerCloud = 1 "

                g_Comando = g_Comando & "WHERE Codice = '" & FunzioniGenerali.ConvertiInStringa(VArticoloPerRiallineamentiCloud(j, 1)) & "'; "

                g_Comando = g_Comando & "UPDATE TabellaMagazziniAssociataArticoli SET "

                g_Comando = g_Comando & "RiallineaGiacenzePerCloud = 1 "

                ' This second UPDATE has no ';' of its own. The one appended on the next line
                ' separates it from the following code's statements.
                g_Comando = g_Comando & "WHERE CodiceArticoloAssociato = '" & FunzioniGenerali.ConvertiInStringa(VArticoloPerRiallineamentiCloud(j, 1)) & "' "

                ' imposto la query per salvare subito il movimento di magazzino da riallineare
                QuerySQL = QuerySQL & g_Comando & ";"

            Else

                Exit For

            End If

        Next

        ' aggiorno tutti gli articoli
        If QuerySQL <> "" Then

            ' Nothing runs when no code was collected.
            QuerySQL = TraduciQueryPerSQL(QuerySQL)
            Comando.CommandText = QuerySQL
            Comando.Connection = ConnessioneDB
            Comando.ExecuteNonQuery()
            Comando.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Any change to a grid cell marks the document as modified.
    ''' </summary>
    Private Sub Righe_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Righe.CellValueChanged

        Modificato = True

    End Sub

End Class
