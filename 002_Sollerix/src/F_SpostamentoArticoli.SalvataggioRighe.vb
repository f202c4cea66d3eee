Imports System.DateTime
Imports System.Data.OleDb
Imports ActiveReports
Imports ionic.Zip
Imports System.Windows.Forms.DataVisualization.Charting
Imports Newtonsoft.Json
Imports System.Windows.Forms.DataVisualization
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali
Imports Sollerix.FunzioniDatabase
Imports Sollerix.FunzioniRigheDocumento
Imports Sollerix.FunzioniNumeriProgressivi
Imports Sollerix.ControlloLicenze
Imports Sollerix.FunzioniXML
Imports ActiveReports.Document
Imports System.Drawing.Design
Imports System.Web.Services.Protocols

Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the stored lines and stock movements of the document whose key is in Indice. It
    ''' reads the creation date of the old movements, deletes the old lines and movements, then
    ''' walks the grid three times. For every valid grid row it inserts one line row, one unloading
    ''' movement at the departure warehouse and one loading movement at the arrival warehouse.
    ''' Locally each statement runs at once and article balances are updated as it goes. In cloud
    ''' mode statements are batched, and all stock levels are realigned at the end.
    ''' </summary>
    Public Sub SalvaRigheSpostamenti()

        Dim CMD As New OleDbCommand
        Dim CMD_Mov As OleDbCommand
        Dim CMD_Click As New OleDbCommand
        Dim CMDART As OleDbCommand
        Dim Comm_Cloud As New OleDbCommand
        Dim CodiceArticolo As String
        Dim CodiceMagazzino As String
        Dim DataCreazione As String = ""
        Dim IndiceArticolo As Long
        Dim i As Integer
        Dim PrimoRecord As Boolean
        Dim Valore As Double
        ' Collects statements separated by semicolons, so that in cloud mode they can be sent in
        ' batches.
        Dim Det_Comando_CloulSQL As String
        Dim NumeroRecordCloud As Integer = 0
        ' Holds the number of grid rows that pass the save filter, counted before any writing, and
        ' is used to detect the last partial batch.
        Dim NumeroTotaleRecordCloud As Integer = 0
        Dim RecordLetti1 As OleDbDataReader
        ' Localizza holds the five pieces of a lookup query, which are joined in order into
        ' g_Comando. It is filled twice, once for the creation date and once for the movement
        ' list.
        Dim Localizza(4) As String
        Dim LineaCloud As Integer

        ' The creation date of the movements already stored for this document is kept so the
        ' recreated movements can carry it. If none exist, DataCreazione stays empty and today's
        ' date is used later.
        Localizza(0) = "SELECT DataCreazione from TabellaMovimentiArticoli where IndiceDocumento = "
        Localizza(1) = CStr(Val(Indice.Text))
        Localizza(2) = " and CodiceDocumento = '"
        Localizza(3) = ConvertiInStringa(CodiceSpostamentoArticoli.Text)
        Localizza(4) = "'"
        g_Comando = Localizza(0) + Localizza(1) + Localizza(2) + Localizza(3) + Localizza(4)
        CMD_Click.CommandText = g_Comando
        CMD_Click.Connection = ConnessioneDB
        RecordLetti1 = CMD_Click.ExecuteReader
        PrimoRecord = RecordLetti1.HasRows
        If PrimoRecord = True Then
            ' Only the first returned row is read, so if the old movements carry different
            ' creation dates, the one returned first is used for all.
            RecordLetti1.Read()
            DataCreazione = RecordLetti1("DataCreazione")
        End If
        RecordLetti1.Close()

        ' All stored lines of this document are removed before the grid is written back, so saving
        ' is a full replace. A grid holding only the new-row placeholder leaves the document with
        ' no lines.
        g_Comando = "DELETE from TabellaRigheSpostamentoArticoli where IndiceSpostamentoArticoli = " + CStr(Val(Indice.Text))
        CMD.CommandText = g_Comando
        CMD.Connection = ConnessioneDB
        CMD.ExecuteNonQuery()
        CMD.Dispose()

        ' Lets the form process pending window events between phases of the save, so the window
        ' keeps repainting.
        Application.DoEvents()

        CMD_Mov = New OleDbCommand
        CMDART = New OleDbCommand()


        ' Each old movement of this document is fetched with its article and warehouse. It can
        ' then be deleted by key, and the balance of that exact article and warehouse pair
        ' recomputed.
        Localizza(0) = "SELECT Indice, Codice, CodiceMagazzino from TabellaMovimentiArticoli where IndiceDocumento = "
        Localizza(1) = CStr(Val(Indice.Text))
        Localizza(2) = " and CodiceDocumento = '"
        Localizza(3) = ConvertiInStringa(CodiceSpostamentoArticoli.Text)
        Localizza(4) = "'"
        g_Comando = Localizza(0) + Localizza(1) + Localizza(2) + Localizza(3) + Localizza(4)
        CMDART.CommandText = g_Comando
        CMDART.Connection = ConnessioneDB
        RecordLetti1 = CMDART.ExecuteReader
        PrimoRecord = RecordLetti1.HasRows
        If PrimoRecord = True Then

            While RecordLetti1.Read()


                IndiceArticolo = RecordLetti1("Indice")
                CodiceArticolo = RecordLetti1("Codice")
                CodiceMagazzino = RecordLetti1("CodiceMagazzino")

                ' Deleting by Indice removes one movement at a time, so the balance update that
                ' follows sees the article without that movement.
                CMD_Mov.CommandText = "DELETE from TabellaMovimentiArticoli where Indice = " + CStr(Val(IndiceArticolo)) + " "
                CMD_Mov.Connection = ConnessioneDB
                CMD_Mov.ExecuteNonQuery()
                CMD_Mov.Dispose()

                ' In local mode the balance is recomputed per article and warehouse right after
                ' each delete. In cloud mode no per-article update happens here, and the single
                ' realignment at the end of the method stands in for it.
                If g_ArchivioinCloud = False Then
                    AggiornaSaldoArticolo(CodiceArticolo, CodiceMagazzino)
                Else
                    Application.DoEvents()
                End If
            End While
        End If
        RecordLetti1.Close()

        Application.DoEvents()

        ' The batch buffer and counters are cleared before the first grid pass. The same variables
        ' are reused and reset for each of the three passes.
        Det_Comando_CloulSQL = ""
        NumeroRecordCloud = 0
        NumeroTotaleRecordCloud = 0
        LineaCloud = 0

        'RECORD INSERITI 'SOLO' NEL CLOUD, IN CASO DI LICENZA DEV, NON SONO PREVISTI
        If GrigliaSpostamento.RowCount > 1 Then
            ' This counting pass applies the same filter as the writing passes, so
            ' NumeroTotaleRecordCloud equals the number of statements each pass produces. The
            ' cloud batching uses it to know when the final partial batch is complete.
            For i = 0 To GrigliaSpostamento.RowCount - 1
                ' A grid row is saved only if its code is not empty, its quantity is above zero
                ' and its departure and arrival texts differ. A row with a blank or zero quantity,
                ' or with the same warehouse on both sides, is skipped in every pass.
                If ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) <> "" And ConvertiInNumero(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue) > 0 And ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue) <> ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue) Then
                    NumeroTotaleRecordCloud = NumeroTotaleRecordCloud + 1
                End If
            Next i
        End If

        If GrigliaSpostamento.RowCount > 1 Then
            For i = 0 To GrigliaSpostamento.RowCount - 1
                If ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) <> "" And ConvertiInNumero(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue) > 0 And ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue) <> ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue) Then

                    ' Each saved line repeats the header values (key, code, type, number, date and
                    ' reference date) next to the row's own code, description, unit, quantity and
                    ' warehouse codes.
                    g_Comando = "INSERT INTO TabellaRigheSpostamentoArticoli (IndiceSpostamentoArticoli, CodiceSpostamentoArticoli, TipoSpostamentoArticoli, NumeroSpostamentoArticoli, DataSpostamentoArticoli, " & _
                    " DataRiferimentoSpostamentoArticoli, Codice, Descrizione, UM, Qta, CodiceMagazzinoPartenza, CodiceMagazzinoArrivo) "
                    g_Comando = g_Comando + "VALUES ("
                    g_Comando = g_Comando + "" + CStr(Val(Indice.Text)) + ", "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(CodiceSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(TipoSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "" + CStr(Val(NumeroSpostamentoArticoli.Text)) + ", "
                    g_Comando = g_Comando + "'" + DateValue(DataSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "'" + DateValue(DataRiferimentoSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(1).FormattedValue) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(2).FormattedValue) + "', "
                    ' Str formats the number with a period as decimal separator whatever the
                    ' culture, and adds a leading space to positive values, so two and a half
                    ' becomes ' 2.5' in the SQL text.
                    g_Comando = g_Comando + "" + Str(ConvertiInNumero(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue)) + ", "
                    ' The warehouse code is the first two characters of the combo text, which is
                    ' built as code, ' - ', description. A text starting '01 - ' stores '01', so
                    ' this holds only while every warehouse code is exactly two characters long.
                    g_Comando = g_Comando + "'" + ConvertiInStringa(Mid(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue, 1, 2)) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(Mid(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue, 1, 2)) + "' "
                    g_Comando = g_Comando + ")"

                    ' Every statement is appended to the batch buffer in both modes, but the
                    ' buffer is only run in cloud mode.
                    Det_Comando_CloulSQL = Det_Comando_CloulSQL & g_Comando & ";"
                    NumeroRecordCloud = NumeroRecordCloud + 1
                    LineaCloud = LineaCloud + 1
                    If g_ArchivioinCloud = False Then
                        CMD.CommandText = g_Comando
                        CMD.Connection = ConnessioneDB
                        CMD.ExecuteNonQuery()
                        CMD.Dispose()
                    Else 'RECORD IN CLOUD
                        ' In cloud mode a batch is sent after every 200 statements, and the ElseIf
                        ' sends the remainder. With 450 valid rows, batches go at 200 and 400. The
                        ' last 50 go when NumeroRecordCloud is 450, which is above 400, and
                        ' LineaCloud equals 450 Mod 200 = 50. With exactly 400 rows the remainder
                        ' is 0, and the first branch has already sent everything.
                        If NumeroRecordCloud Mod 200 = 0 Then
                            ' The joined batch is passed through TraduciQueryPerSQL and then run
                            ' as one command.
                            Det_Comando_CloulSQL = TraduciQueryPerSQL(Det_Comando_CloulSQL)
                            Comm_Cloud.CommandText = Det_Comando_CloulSQL
                            Comm_Cloud.Connection = ConnessioneDB
                            Comm_Cloud.ExecuteNonQuery()
                            Comm_Cloud.Dispose()
                            Det_Comando_CloulSQL = ""
                            LineaCloud = 0
                        ElseIf NumeroRecordCloud > NumeroTotaleRecordCloud - NumeroTotaleRecordCloud Mod 200 And LineaCloud = NumeroTotaleRecordCloud Mod 200 Then
                            Det_Comando_CloulSQL = TraduciQueryPerSQL(Det_Comando_CloulSQL)
                            Comm_Cloud.CommandText = Det_Comando_CloulSQL
                            Comm_Cloud.Connection = ConnessioneDB
                            Comm_Cloud.ExecuteNonQuery()
                            Comm_Cloud.Dispose()
                            Det_Comando_CloulSQL = ""
                            LineaCloud = 0
                        End If
                    End If
                Else
                    ' Skipped rows are counted in NumeroRigheNonInseribili, except the last grid
                    ' row, which is the new-row placeholder. Only this first pass adds to the
                    ' count, so the two movement passes do not count skipped rows again.
                    If i <> GrigliaSpostamento.RowCount - 1 Then

                        NumeroRigheNonInseribili = NumeroRigheNonInseribili + 1
                    End If
                End If
                ' The progress bar advances once per grid row, saved or not.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()
            Next i
        End If

        ' Maximum and Value are reset here, so the next pass fills the bar again from zero over
        ' the grid rows.
        ProgressBarMenu.Maximum = GrigliaSpostamento.RowCount
        ProgressBarMenu.Value = 0


        'CAMBIO SCARICO

        Det_Comando_CloulSQL = ""
        ' Only the per-pass counters are reset. NumeroTotaleRecordCloud is kept from the counting
        ' pass, because this pass applies the same filter.
        NumeroRecordCloud = 0
        LineaCloud = 0

        'RECORD INSERITI 'SOLO' NEL CLOUD, IN CASO DI LICENZA DEV, NON SONO PREVISTI
        If GrigliaSpostamento.RowCount > 1 Then
            For i = 0 To GrigliaSpostamento.RowCount - 1
                If ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) <> "" And ConvertiInNumero(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue) > 0 And ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue) <> ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue) Then
                    ' Valore is computed once per row and written twice in the statement, as the
                    ' quantity and as the unloaded amount.
                    Valore = ConvertiInNumeroPerDB(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue)

                    ' This pass writes the unloading half of the move. It adds one movement per
                    ' saved row, tied to the document by IndiceDocumento and CodiceDocumento so
                    ' the next save finds and deletes it. The movement has no customer or supplier
                    ' data, uses the departure warehouse and has TipoMovimento 'Spostamento'.
                    g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, Evaso, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TipoMovimento) "
                    g_Comando = g_Comando + "VALUES ("
                    g_Comando = g_Comando + "" + CStr(Val(Indice.Text)) + ", "
                    ' DataCreazione keeps the date read at the start when IsDateCris accepts it,
                    ' otherwise today's date. DataModifica on the next line is always today.
                    If IsDateCris(DataCreazione) Then g_Comando = g_Comando + "'" & DateValue(DataCreazione) & "', " Else g_Comando = g_Comando + "'" & DateValue(Now.Date) & "', "
                    g_Comando = g_Comando + "'" & DateValue(Now.Date) & "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(CodiceSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(TipoSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "" + CStr(Val(NumeroSpostamentoArticoli.Text)) + ", "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'" + DateValue(DataSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "0, "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "

                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(1).FormattedValue) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(2).FormattedValue) + "', "
                    ' Of the quantity columns, Qta and Scarica get Valore while Carica stays Null,
                    ' which makes this row an unload. The loading pass swaps Scarica and Carica.
                    g_Comando = g_Comando + "" + Str(Valore) + ", "
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "'',"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "" + Str(Valore) + ","
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "0,"
                    g_Comando = g_Comando + "'" & DateValue(DataRiferimentoSpostamentoArticoli.Text) & "', "
                    ' The unloading movement is booked to the departure warehouse, taken from the
                    ' first two characters of the Partenza cell.
                    g_Comando = g_Comando + "'" + ConvertiInStringa(Mid(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue, 1, 2)) & "',"

                    g_Comando = g_Comando + "'',"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "'Spostamento'"
                    g_Comando = g_Comando + ")"

                    Det_Comando_CloulSQL = Det_Comando_CloulSQL & g_Comando & ";"
                    NumeroRecordCloud = NumeroRecordCloud + 1
                    LineaCloud = LineaCloud + 1
                    If g_ArchivioinCloud = False Then
                        CMD.CommandText = g_Comando
                        CMD.Connection = ConnessioneDB
                        CMD.ExecuteNonQuery()
                        CMD.Dispose()
                        ' Locally, the balance of the article at the departure warehouse is
                        ' recomputed right after its movement is stored.
                        AggiornaSaldoArticolo(ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue), ConvertiInStringa(Mid(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue, 1, 2)))
                    Else 'RECORD IN CLOUD
                        ' Batching works as in the first pass, with NumeroRecordCloud and
                        ' LineaCloud restarted from zero for this pass.
                        If NumeroRecordCloud Mod 200 = 0 Then
                            Det_Comando_CloulSQL = TraduciQueryPerSQL(Det_Comando_CloulSQL)
                            Comm_Cloud.CommandText = Det_Comando_CloulSQL
                            Comm_Cloud.Connection = ConnessioneDB
                            Comm_Cloud.ExecuteNonQuery()
                            Comm_Cloud.Dispose()
                            Det_Comando_CloulSQL = ""
                            LineaCloud = 0
                        ElseIf NumeroRecordCloud > NumeroTotaleRecordCloud - NumeroTotaleRecordCloud Mod 200 And LineaCloud = NumeroTotaleRecordCloud Mod 200 Then
                            Det_Comando_CloulSQL = TraduciQueryPerSQL(Det_Comando_CloulSQL)
                            Comm_Cloud.CommandText = Det_Comando_CloulSQL
                            Comm_Cloud.Connection = ConnessioneDB
                            Comm_Cloud.ExecuteNonQuery()
                            Comm_Cloud.Dispose()
                            Det_Comando_CloulSQL = ""
                            LineaCloud = 0
                        End If
                    End If

                End If
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()
            Next i
        End If

        ProgressBarMenu.Maximum = GrigliaSpostamento.RowCount
        ProgressBarMenu.Value = 0

        'CAMBIO CARICO

        Det_Comando_CloulSQL = ""
        ' The counters are reset for the loading pass, which mirrors the unloading pass.
        NumeroRecordCloud = 0
        LineaCloud = 0

        'RECORD INSERITI 'SOLO' NEL CLOUD, IN CASO DI LICENZA DEV, NON SONO PREVISTI
        If GrigliaSpostamento.RowCount > 1 Then
            For i = 0 To GrigliaSpostamento.RowCount - 1
                If ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) <> "" And ConvertiInNumero(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue) > 0 And ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(4).FormattedValue) <> ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue) Then
                    Valore = ConvertiInNumeroPerDB(GrigliaSpostamento.Rows(i).Cells(3).FormattedValue)

                    ' This pass writes the loading half of the move. For each saved row it adds a
                    ' movement at the arrival warehouse, with Valore in Qta and Carica and with
                    ' Scarica left Null. Each move therefore yields one unload and one load of the
                    ' same quantity.
                    g_Comando = "INSERT INTO TabellaMovimentiArticoli (IndiceDocumento, DataCreazione, DataModifica, CodiceDocumento, TipoDocumento, NumeroDocumento, SerieDocumento, DataDocumento, IndiceAnagrafica, CodiceAnagrafica, RagioneSociale, Indirizzo, Cap, Comune, Provincia, PartitaIva, CodiceFiscale, Codice, Descrizione, UM, Qta, PrezzoUnitario, PrezzoTotale, CodiceIva, ValoreIva, Scarica, Carica, Impegna, OrdinaPerCliente, OrdinaAFornitore, Evaso, DataRiferimentoMovimentoArticoli, CodiceMagazzino, NumeroLotto, ScadenzaLotto, TipoMovimento) "
                    g_Comando = g_Comando + "VALUES ("
                    g_Comando = g_Comando + "" + CStr(Val(Indice.Text)) + ", "
                    If IsDateCris(DataCreazione) Then g_Comando = g_Comando + "'" & DateValue(DataCreazione) & "', " Else g_Comando = g_Comando + "'" & DateValue(Now.Date) & "', "
                    g_Comando = g_Comando + "'" & DateValue(Now.Date) & "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(CodiceSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(TipoSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "" + CStr(Val(NumeroSpostamentoArticoli.Text)) + ", "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'" + DateValue(DataSpostamentoArticoli.Text) + "', "
                    g_Comando = g_Comando + "0, "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "

                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(1).FormattedValue) + "', "
                    g_Comando = g_Comando + "'" + ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(2).FormattedValue) + "', "
                    g_Comando = g_Comando + "" + Str(Valore) + ", "
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "'',"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    ' Valore goes into the Carica column here, one position after the Null in
                    ' Scarica.
                    g_Comando = g_Comando + "" + Str(Valore) + ","
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "0,"
                    g_Comando = g_Comando + "'" & DateValue(DataRiferimentoSpostamentoArticoli.Text) & "', "
                    ' The loading movement is booked to the arrival warehouse, taken from the
                    ' first two characters of the Arrivo cell.
                    g_Comando = g_Comando + "'" + ConvertiInStringa(Mid(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue, 1, 2)) & "',"

                    g_Comando = g_Comando + "'', "
                    g_Comando = g_Comando + "Null,"
                    g_Comando = g_Comando + "'Spostamento'"
                    g_Comando = g_Comando + ")"

                    Det_Comando_CloulSQL = Det_Comando_CloulSQL & g_Comando & ";"
                    NumeroRecordCloud = NumeroRecordCloud + 1
                    LineaCloud = LineaCloud + 1
                    If g_ArchivioinCloud = False Then
                        CMD.CommandText = g_Comando
                        CMD.Connection = ConnessioneDB
                        CMD.ExecuteNonQuery()
                        CMD.Dispose()
                        ' Locally, the arrival warehouse balance is recomputed after each load, as
                        ' the departure one was after each unload.
                        AggiornaSaldoArticolo(ConvertiInStringa(GrigliaSpostamento.Rows(i).Cells(0).FormattedValue), ConvertiInStringa(Mid(GrigliaSpostamento.Rows(i).Cells(5).FormattedValue, 1, 2)))
                    Else 'RECORD IN CLOUD
                        If NumeroRecordCloud Mod 200 = 0 Then
                            Det_Comando_CloulSQL = TraduciQueryPerSQL(Det_Comando_CloulSQL)
                            Comm_Cloud.CommandText = Det_Comando_CloulSQL
                            Comm_Cloud.Connection = ConnessioneDB
                            Comm_Cloud.ExecuteNonQuery()
                            Comm_Cloud.Dispose()
                            Det_Comando_CloulSQL = ""
                            LineaCloud = 0
                        ElseIf NumeroRecordCloud > NumeroTotaleRecordCloud - NumeroTotaleRecordCloud Mod 200 And LineaCloud = NumeroTotaleRecordCloud Mod 200 Then
                            Det_Comando_CloulSQL = TraduciQueryPerSQL(Det_Comando_CloulSQL)
                            Comm_Cloud.CommandText = Det_Comando_CloulSQL
                            Comm_Cloud.Connection = ConnessioneDB
                            Comm_Cloud.ExecuteNonQuery()
                            Comm_Cloud.Dispose()
                            Det_Comando_CloulSQL = ""
                            LineaCloud = 0
                        End If
                    End If

                End If
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()
            Next i
        End If

        ' In cloud mode no balance was recomputed per article during the deletes or inserts, so
        ' all stock levels are realigned once after the three passes.
        If g_ArchivioinCloud = True Then RiallineaTutteLeGiacenzeInCloud("", False)

    End Sub

End Class
