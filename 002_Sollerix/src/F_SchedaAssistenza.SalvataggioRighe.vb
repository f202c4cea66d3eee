Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    'costanti

    Public Sub SalvaRighe()



        ' Saving replaces the stored rows rather than updating them. Every stored row of this
        ' sheet is deleted, then each grid row is inserted again, so after the save the grid
        ' content is the complete set of rows.
        Dim MysqlComandoFlexCell As New OleDb.OleDbCommand
        g_Comando = "DELETE from TabellaRigheSchedaAssistenza where IndiceSchedaAssistenza = " & Val(Indice.Text) & " "

        MysqlComandoFlexCell.CommandText = g_Comando
        MysqlComandoFlexCell.Connection = ConnessioneDB

        MysqlComandoFlexCell.ExecuteNonQuery()
        MysqlComandoFlexCell.Dispose()

        ' Lets the form process pending window messages between the delete and the inserts.
        Application.DoEvents()


        Dim Articolo As String
        Dim DescrizioneArticolo As String
        Dim Descrizione255 As String
        Dim UM As String
        Dim Qta As Double
        Dim PrezzoUnitario As Double
        Dim TotaleScontiRiga As Double
        Dim Sconto1 As Double
        Dim Sconto2 As Double
        Dim CodiceIva As String
        Dim ValoreIva As Double
        Dim ImportoRiga As Double
        Dim Articolo1 As Integer
        Dim Righe As Integer
        Dim Imponibile As Double
        Dim Iva As Double
        Dim Ivato As Double
        Dim Seriale As String
        Dim I As Integer
        Dim Z As Integer
        Dim CodiceMagazzinoArticolo As String

        'CANCELLO VECCHIE RIGHE INUTILI 
        If RigheAssistenza.RowCount > 1 Then

            For Righe = 0 To RigheAssistenza.RowCount - 1

                If Righe = 0 Then
                    I = (RigheAssistenza.RowCount) - Righe - 2
                Else
                    I = I - 1
                End If

                ' The I > 0 test keeps row 0 even when it is blank.
                If RigheAssistenza.Rows(I).Cells(0).FormattedValue = "" And RigheAssistenza.Rows(I).Cells(1).FormattedValue = "" And
                   RigheAssistenza.Rows(I).Cells(3).FormattedValue = "" And I > 0 Then

                    RigheAssistenza.Rows.RemoveAt(I)
                    RigheAssistenza.ClearSelection()

                Else
                    Exit For
                End If
            Next Righe
        End If


        Articolo = ""
        ' The last grid row is skipped, like in the removal walk above, which also never looks at
        ' it.
        For Z = 0 To RigheAssistenza.RowCount - 2

            ' A row with a value in cell 3 but no warehouse gets the sheet's warehouse. It is
            ' stored as "code - description", the same form CaricaRighe produces.
            If RigheAssistenza.Rows(Z).Cells(NumColCodiceMagazzino).FormattedValue = "" And (RigheAssistenza.Rows(Z).Cells(3).FormattedValue <> "") Then
                RigheAssistenza.Rows(Z).Cells(NumColCodiceMagazzino).Value = CodiceMagazzino.Text & " - " & TrovaDescrizioneCodiceMagazzino(CodiceMagazzino.Text)
            End If

            Articolo = ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(0).Value)
            ' Variable names do not match the columns they carry. TotaleScontiRiga reads cell 3,
            ' which CaricaRighe fills from Qta, and is written to both Qta and Scarica. Qta reads
            ' cell 9, the line total, and is written to Totale. UM reads cell 5 and is not used in
            ' the insert.
            TotaleScontiRiga = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(3).Value)
            PrezzoUnitario = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(4).Value)
            UM = RigheAssistenza.Rows(Z).Cells(5).Value
            Sconto1 = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(6).Value)
            Sconto2 = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(7).Value)
            Qta = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(9).Value)
            CodiceIva = ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(8).Value)
            Imponibile = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(NumColImponibile).Value)
            Iva = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(16).Value)
            Ivato = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(NumColIvato).Value)
            ValoreIva = TrovaValoreCodiceIva(CodiceIva)

            ' A negative unit price clears the Articolo flag, so the row is stored with Articolo
            ' 0. AggiornaTabellaMovimentiArticoli handles only rows flagged 1, so it writes no
            ' stock movement for this row.
            If PrezzoUnitario < 0 Then
                RigheAssistenza.Rows(Z).Cells(NumColArticolo).Value = 0
            End If

            ' The values follow the column list in order, 28 in all. TotaleIva/TotaleIvato and
            ' Iva/Ivato both receive the same Iva and Ivato figures.
            g_Comando = "INSERT INTO TabellaRigheSchedaAssistenza (IndiceSchedaAssistenza, CodiceSchedaAssistenza, TipoSchedaAssistenza, NumeroSchedaAssistenza, DataSchedaAssistenza, Codice, Descrizione, Descrizione255, UM, Qta, PrezzoUnitario, ScontoTEXT, Sconto1, Sconto2, CodiceIva, ValoreIva, Totale, Articolo, Scarica, CodiceAnagrafica, RagioneSociale, TotaleIva, TotaleIvato, Seriale, Imponibile, Iva, Ivato, CodiceMagazzino) "
            g_Comando = g_Comando & "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(TipoSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "" & Val(NumeroSchedaAssistenza.Text) & ", "
            ' DataSchedaAssistenza must hold a valid date, because DateValue throws otherwise.
            g_Comando = g_Comando & "'" & DateValue(DataSchedaAssistenza.Text) & "', "
            g_Comando = g_Comando & "'" & Articolo & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(1).Value) & "',"
            ' Descrizione255 receives at most the first 255 characters of the description.
            g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(RigheAssistenza.Rows(Z).Cells(1).FormattedValue, 1, 255)) & "', "
            g_Comando = g_Comando & "'" & ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(2).Value) & "',"
            ' Str always uses a period as the decimal separator, whatever the regional settings,
            ' and adds a leading space to non-negative numbers. For example, 12.5 is written as "
            ' 12.5".
            g_Comando = g_Comando & "" & Str(TotaleScontiRiga) & ","
            g_Comando = g_Comando & "" & Str(PrezzoUnitario) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(5).Value) & "',"
            ' Zero discounts are stored as null. CaricaRighe shows both null and 0 as an empty
            ' cell, so either value reads back the same.
            If (Sconto1 <> 0) Then
                g_Comando = g_Comando & "" & Str(Sconto1) & ","
            Else
                g_Comando = g_Comando & "null,"
            End If
            If (Sconto2 <> 0) Then
                g_Comando = g_Comando & "" & Str(Sconto2) & ","
            Else
                g_Comando = g_Comando & "null,"
            End If
            g_Comando = g_Comando & "'" & CodiceIva & "',"
            g_Comando = g_Comando & "" & Str(ValoreIva) & ","
            g_Comando = g_Comando & "" & Str(Qta) & ","
            ' Stores the Articolo flag, which later decides whether the row produces a stock
            ' movement.
            g_Comando = g_Comando & "" & Val(RigheAssistenza.Rows(Z).Cells(NumColArticolo).Value) & ","
            g_Comando = g_Comando & "" & Str(TotaleScontiRiga) & ","
            g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "',"
            g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "',"
            g_Comando = g_Comando & "" & Str(Iva) & ","
            g_Comando = g_Comando & "" & Str(Ivato) & ","

            ' Serials longer than 50 characters are trimmed and cut to 50. Shorter ones are only
            ' trimmed.
            If Len(RigheAssistenza.Rows(Z).Cells(NumColSeriale).FormattedValue) > 50 Then
                g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(Trim(RigheAssistenza.Rows(Z).Cells(NumColSeriale).FormattedValue), 1, 50)) & "', "
            Else
                g_Comando = g_Comando & "'" & Trim(ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(NumColSeriale).FormattedValue)) & "', "
            End If

            g_Comando = g_Comando & "" & Str(Imponibile) & ","
            g_Comando = g_Comando & "" & Str(Iva) & ","
            g_Comando = g_Comando & "" & Str(Ivato) & ","
            ' Only the first two characters of the "code - description" text are stored. These
            ' give the warehouse code when that code is two characters long.
            g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(RigheAssistenza.Rows(Z).Cells(NumColCodiceMagazzino).FormattedValue, 1, 2)) & "' "

            g_Comando = g_Comando & ")"


            MysqlComandoFlexCell.CommandText = g_Comando
            MysqlComandoFlexCell.Connection = ConnessioneDB

            ' Each row is sent as its own INSERT, unlike the cloud batch built in
            ' AggiornaTabellaMovimentiArticoli.
            MysqlComandoFlexCell.ExecuteNonQuery()
            MysqlComandoFlexCell.Dispose()

        Next Z

        ' Stock movements are rebuilt only after all rows are inserted, and they read the same
        ' cleaned grid.
        AggiornaTabellaMovimentiArticoli()

    End Sub
    Public Sub AggiornaTabellaMovimentiArticoli()


        Dim MysqlComando As New OleDb.OleDbCommand
        Dim MysqlComandoCancella As OleDb.OleDbCommand
        Dim mysqlcomandoquery As New OleDb.OleDbCommand

        Dim Query As String

        Dim VecchiaDataCreazione As String
        Dim Articolo As String
        Dim DataModifica As String
        Dim PrezzoUnitario As Double
        Dim PrezzoTotale As Double
        Dim UM As String
        Dim Qta As Double
        Dim IndiceMovimento As Long
        Dim I As Integer
        Dim Y As Integer
        Dim CodiceIva As String
        Dim ValoreIva As Double
        Dim Scarica As Double
        Dim Scontitext As String
        Dim Sconto1 As Double
        Dim Sconto2 As Double
        Dim Imponibile As Double
        Dim CodiceAnagraficaCalcolata As String
        Dim Totale As Double
        Dim Q As String
        Dim CodiceMagazzinoArticolo As String

        VecchiaDataCreazione = ""
        Q = ""

        ' Computed once and compared below to decide whether each movement stores an empty
        ' customer code.
        CodiceAnagraficaCalcolata = CalcolaCodiceAnagrafica()


        'prelevo la vecchia data creazione che altrimenti andrebbe persa
        g_Comando = "SELECT DataCreazione from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "'"
        ' Only the first matching movement's DataCreazione is read. It is reused for every rebuilt
        ' movement, so the delete and reinsert below keep the original creation date.
        MysqlComando.CommandText = g_Comando
        MysqlComando.Connection = ConnessioneDB
        Dim RsArticoloDocumento As OleDb.OleDbDataReader = MysqlComando.ExecuteReader()
        If RsArticoloDocumento.HasRows Then
            RsArticoloDocumento.Read()
            VecchiaDataCreazione = RsArticoloDocumento("DataCreazione")
        End If
        RsArticoloDocumento.Close()

        'prima di tutto cancello la scheda che devo modificare dalla tabella movimenticarico scarico
        MysqlComandoCancella = New OleDb.OleDbCommand
        I = 0

        ' In cloud mode the shared article array is emptied first because it collects the articles
        ' to realign. ImpostaArticoliDaRialliearePerCloud stops reading it at the first empty
        ' slot.
        If g_ArchivioinCloud = True Then
            PulisciVettoreArticoloPerRiallineamentiCloud()
        End If


        ' Each existing movement of this document is deleted by its Indice. Locally, the balance
        ' for that article and warehouse is recomputed right away. In cloud mode, the article is
        ' only recorded in slots 1, 2, 3 and so on of the array, without checking for repeats, and
        ' is realigned at the end.
        g_Comando = "SELECT Indice, Codice, CodiceMagazzino from TabellaMovimentiArticoli where IndiceDocumento = " & Val(Indice.Text) & " and CodiceDocumento = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "'"
        MysqlComando.CommandText = g_Comando
        MysqlComando.Connection = ConnessioneDB
        Dim Rs2 As OleDb.OleDbDataReader = MysqlComando.ExecuteReader()
        ' Finally closes the reader even when a delete or a balance update throws.
        Try
        If Rs2.HasRows Then
            Do While Rs2.Read()
                I = I + 1
                IndiceMovimento = Rs2("Indice")
                Articolo = Rs2("Codice")
                CodiceMagazzinoArticolo = Rs2("CodiceMagazzino")

                MysqlComandoCancella.CommandText = "DELETE from TabellaMovimentiArticoli where Indice = " & Val(IndiceMovimento) & " "
                MysqlComandoCancella.Connection = ConnessioneDB
                MysqlComandoCancella.ExecuteNonQuery()
                MysqlComandoCancella.Dispose()

                If g_ArchivioinCloud = False Then

                    AggiornaSaldoArticolo(Articolo, CodiceMagazzinoArticolo)

                Else

                    VArticoloPerRiallineamentiCloud(I, 1) = Articolo
                    Application.DoEvents()

                End If

            Loop

        End If

        Finally
            Rs2.Close()
        End Try

        'altrimenti..... inizio a caricare tutte le  righe articolo
        For Z = 0 To RigheAssistenza.RowCount - 2

            Articolo = ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(0).Value)

            ' Only rows flagged as articles produce movements. SalvaRighe clears this flag when
            ' the unit price is negative.
            If RigheAssistenza.Rows(Z).Cells(NumColArticolo).Value = 1 Then

                ' Totale is assigned only inside this branch, so this test sees the value left by
                ' the previous qualifying row, or 0 on the first row.
                If Not ArticoloCheNonMovimentaMagazzino(Articolo) And (Totale >= 0) Then

                    ' As in SalvaRighe, names differ from columns. PrezzoUnitario carries cell 3,
                    ' which goes to Qta and, when stock moves, to Scarica. Totale carries cell 4,
                    ' the unit price, which goes to PrezzoUnitario after CalcolaSconto. Imponibile
                    ' goes to PrezzoTotale.
                    PrezzoUnitario = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(3).Value)

                    CodiceIva = ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(8).Value)
                    ValoreIva = TrovaValoreCodiceIva(CodiceIva)

                    Sconto1 = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(6).Value)
                    Sconto2 = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(7).Value)
                    Imponibile = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(NumColImponibile).Value)

                    ' With VAT-inclusive prices, SottraiIva removes the VAT from cell 4 using the
                    ' rate for the line's VAT code, before discounts are applied.
                    If IvaInclusa.Checked = False Then
                        Totale = ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(4).Value)
                    Else
                        Totale = SottraiIva(ConvertiInNumeroPerDB(RigheAssistenza.Rows(Z).Cells(4).Value), ValoreIva)
                    End If

                    g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TotaleEvasi, TipoMovimento) "
                    g_Comando = g_Comando & "VALUES ("
                    g_Comando = g_Comando & "" & Val(Indice.Text) & ", "

                    ' Keeps the creation date read before the delete when it is a valid date,
                    ' otherwise uses today. DataModifica is always today.
                    If IsDateCris(VecchiaDataCreazione) = True Then
                        g_Comando = g_Comando & "'" & DateValue(VecchiaDataCreazione) & "', "
                    Else
                        g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "
                    End If

                    g_Comando = g_Comando & "'" & DateValue(Now.Date) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(TipoSchedaAssistenza.Text) & "', "
                    g_Comando = g_Comando & "" & Val(NumeroSchedaAssistenza.Text) & ", "
                    ' SerieDocumento is always written empty.
                    g_Comando = g_Comando & "'', "
                    g_Comando = g_Comando & "'" & DateValue(DataSchedaAssistenza.Text) & "', "
                    g_Comando = g_Comando & "" & Val(IndiceAnagrafica.Text) & ", "
                    ' The customer code is stored empty when it equals the computed code and no
                    ' company name is set.
                    If CodiceAnagrafica.Text = CodiceAnagraficaCalcolata And RagioneSociale.Text = "" Then
                        g_Comando = g_Comando & "'', "
                    Else
                        g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceAnagrafica.Text) & "', "
                    End If
                    g_Comando = g_Comando & "'" & ConvertiInStringa(RagioneSociale.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Indirizzo.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Cap.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Comune.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Provincia.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(PartitaIva.Text) & "', "
                    g_Comando = g_Comando & "'" & ConvertiInStringa(CodiceFiscale.Text) & "', "
                    g_Comando = g_Comando & "'" & Articolo & "',"
                    g_Comando = g_Comando & "'" & ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(1).Value) & "',"
                    g_Comando = g_Comando & "'" & ConvertiInStringa(RigheAssistenza.Rows(Z).Cells(2).Value) & "',"
                    g_Comando = g_Comando & "" & Str(PrezzoUnitario) & ","
                    g_Comando = g_Comando & "" & Str(CalcolaSconto(Totale, Sconto1, Sconto2)) & ","
                    g_Comando = g_Comando & "" & Str(Imponibile) & ","
                    g_Comando = g_Comando & "'" & CodiceIva & "',"
                    g_Comando = g_Comando & "" & Str(ValoreIva) & ","


                    ' With NonMovimentareMagazzino checked, Scarica is null, so the movement is
                    ' recorded without an unload quantity.
                    If NonMovimentareMagazzino.Checked = False Then
                        g_Comando = g_Comando & "" & Str(PrezzoUnitario) & ","
                    Else
                        g_Comando = g_Comando & "Null,"
                    End If

                    g_Comando = g_Comando & "null," 'Carica
                    g_Comando = g_Comando & "null," 'Impegna
                    g_Comando = g_Comando & "null," ' OrdinaPerCliente
                    g_Comando = g_Comando & "null," ' OrdinaAFornitore
                    g_Comando = g_Comando & "'" & DateValue(DataSchedaAssistenza.Text) & "', " ' DataRiferimentoMovimentoArticoli
                    g_Comando = g_Comando & "'" & ConvertiInStringa(Mid(RigheAssistenza.Rows(Z).Cells(NumColCodiceMagazzino).FormattedValue, 1, 2)) & "'," ' CodiceMagazzinoArticolo
                    g_Comando = g_Comando & "''," ' NumeroLotto
                    g_Comando = g_Comando & "Null, " ' ScadenzaLotto
                    g_Comando = g_Comando & "Null, " ' TotaleEvasi
                    g_Comando = g_Comando & "'Documento' " ' TipoMovimento

                    g_Comando = g_Comando & ")"

                    ' Locally, each movement is inserted at once and the balance for its article
                    ' and warehouse is recomputed.
                    If g_ArchivioinCloud = False Then

                        mysqlcomando.CommandText = g_Comando
                        mysqlcomando.Connection = ConnessioneDB
                        mysqlcomando.ExecuteNonQuery()
                        mysqlcomando.Dispose()

                        AggiornaSaldoArticolo(Articolo, ConvertiInStringa(Mid(RigheAssistenza.Rows(Z).Cells(NumColCodiceMagazzino).FormattedValue, 1, 2)))

                    Else

                        ' In cloud mode, statements are gathered in Q, each followed by a
                        ' semicolon, and run as one batch after the loop.
                        Q = Q & g_Comando & ";"

                        ' Adds the article to the realignment array only if it is not already
                        ' there. The scan stops at the first empty slot, and a new entry goes
                        ' after slot I, which still counts the deleted movements. For example,
                        ' with A and B in slots 1 and 2, a row for A adds nothing and a row for C
                        ' goes to slot 3.
                        Dim LEsiste As Boolean = False
                        For Y = 1 To 5000

                            If VArticoloPerRiallineamentiCloud(Y, 1) <> "" Then

                                If VArticoloPerRiallineamentiCloud(Y, 1) = Articolo Then
                                    LEsiste = True
                                    Exit For
                                End If

                            Else
                                Exit For
                            End If

                        Next Y

                        If LEsiste = False Then
                            I = I + 1
                            VArticoloPerRiallineamentiCloud(I, 1) = Articolo
                        End If
                    End If

                End If

            End If

        Next Z

        ' The batch is translated for SQL and run once, and only when at least one movement was
        ' gathered.
        If g_ArchivioinCloud = True And Q <> "" Then
            Q = TraduciQueryPerSQL(Q)

            mysqlcomandoquery.CommandText = Q
            mysqlcomandoquery.Connection = ConnessioneDB
            mysqlcomandoquery.ExecuteNonQuery()
            mysqlcomandoquery.Dispose()
        End If

        ' After the movements are written, the collected articles are flagged and their stock is
        ' realigned.
        If g_ArchivioinCloud = True Then

            ImpostaArticoliDaRialliearePerCloud()
            RiallineaTutteLeGiacenzeInCloud("", True)

        End If

    End Sub
End Class
