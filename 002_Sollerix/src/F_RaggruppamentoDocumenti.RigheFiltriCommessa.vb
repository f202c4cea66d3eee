' Builds and fills the line grid GrigliaTEMP, loads the paired filter combos for payments and
' jobs, keeps the agent and document-type combos in step, and checks the destination document's
' date against its number. Paired combos (Pagamento/CodicePagamento, Agente/CodiceAgente,
' DescrizioneCommessa/IndiceCommessa, Doc/CodiceDocumentoPartenza,
' DocArrivo/CodiceDocumentoArrivo) are matched by position, so the handlers shown here copy
' SelectedIndex from one to the other. Most filter handlers end with AggiornaGriglia, so every
' change to dates, payment, agent, job or sort order refreshes the main grid.
' DimensionaGrigliaTEMP must run before InserisciRigaDocumento, whose cell indices 0 to 15 follow
' the column order it creates. Queries are built in the shared g_Comando and run on ConnessioneDB,
' and some pass through TraduciQueryPerSQL when g_ArchivioinCloud is set.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data.OleDb

Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one document line to GrigliaTEMP, writing each argument into the cell whose index
    ''' matches the column order built by DimensionaGrigliaTEMP; for example TotaleRiga goes to
    ''' index 10, under the header "PrezzoTotale".
    ''' </summary>
    Sub InserisciRigaDocumento(ByVal IndiceDocumento As Long, ByVal Codice As String, ByVal Descrizione As String, ByVal UM As String, ByVal Qta As Double, ByVal PrezzoUnitario As Double, ByVal ScontoTEXT As String, ByVal Sconto1 As Double, ByVal Sconto2 As Double, ByVal CodiceIva As String, ByVal TotaleRiga As Double, ByVal Ritenuta As Integer, ByVal Articolo As Integer, ByVal Seriale As String, ByVal NumeroLotto As String, ByVal ScadenzaLotto As String)

        Dim ComandoSql_01 As New OleDb.OleDbCommand

        Dim Imponibile As Double = 0
        Dim Iva As Double = 0
        Dim Totale As Double = 0

        Imponibile = 0
        Imponibile = TotaleRiga
        Iva = TotaleRiga / 100 * TrovaValoreCodiceIva(CodiceIva)
        Totale = TotaleRiga / 100 * TrovaValoreCodiceIva(CodiceIva) + TotaleRiga

        ' Each cell write below targets RowCount - 1, the row added here, so the new line's values
        ' must be written straight after the Add.
        GrigliaTEMP.Rows.Add()

        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(0).Value = IndiceDocumento
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(1).Value = Codice
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(2).Value = Descrizione
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(3).Value = UM
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(4).Value = Qta
        ' A zero quantity, price, discount or line total shows as an empty cell rather than 0, so
        ' a description-only line with Qta = 0 appears blank in those columns; Ritenuta and
        ' Articolo keep their 0.
        If Qta = 0 Then GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(4).Value = ""
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(5).Value = PrezzoUnitario
        If PrezzoUnitario = 0 Then GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(5).Value = ""
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(6).Value = ScontoTEXT
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(7).Value = Sconto1
        If Sconto1 = 0 Then GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(7).Value = ""
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(8).Value = Sconto2
        If Sconto2 = 0 Then GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(8).Value = ""
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(9).Value = CodiceIva
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(10).Value = TotaleRiga
        If TotaleRiga = 0 Then GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(10).Value = ""
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(11).Value = Ritenuta
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(12).Value = Articolo
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(13).Value = Seriale
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(14).Value = NumeroLotto
        GrigliaTEMP.Rows(GrigliaTEMP.RowCount - 1).Cells(15).Value = ScadenzaLotto

    End Sub

    ''' <summary>
    ''' Clears the customer fields and then rebuilds the main grid, so the grid no longer carries
    ''' the customer filter.
    ''' </summary>
    Private Sub ResetCampiAnagrafica_Click(sender As Object, e As EventArgs) Handles ResetCampiAnagrafica.Click

        PulisciCampiAnagrafica()
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it only runs if it is attached to an event with AddHandler.
    ''' </summary>
    Private Sub NascondiFatturati_MouseUp(sender As Object, e As MouseEventArgs)
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Passes the current start date to F_Calendario through g_DataSelezionata and takes back a
    ''' non-empty result; any error along the way is skipped, and the grid is still refreshed.
    ''' </summary>
    Private Sub Dal_DoubleClick(sender As Object, e As EventArgs) Handles Dal.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()


        If g_DataSelezionata <> "" Then
            Dal.Text = g_DataSelezionata
        End If

        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Same flow as Dal_DoubleClick, applied to the end date of the range.
    ''' </summary>
    Private Sub Al_DoubleClick(sender As Object, e As EventArgs) Handles Al.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()


        If g_DataSelezionata <> "" Then
            Al.Text = g_DataSelezionata
        End If

        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Empties both date bounds, so the next refresh has no date range.
    ''' </summary>
    Private Sub ResetDate_Click(sender As Object, e As EventArgs) Handles ResetDate.Click

        Dal.Text = ""
        Al.Text = ""

        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Fills Pagamento and CodicePagamento in step, one item each per record, so the same index
    ''' means the same payment; the leading empty item in each gives a blank choice at index 0.
    ''' </summary>
    Sub CaricaPagamenti()

        Dim ComandoSql_01 As New OleDb.OleDbCommand

        CodicePagamento.Text = ""
        CodicePagamento.Items.Clear()
        Pagamento.Text = ""
        Pagamento.Items.Clear()
        CodicePagamento.Items.Add("")
        Pagamento.Items.Add("")

        ' The checkbox picks the source: active payments from TabellaPagamenti, or the payment
        ' pairs that documents already use.
        If CaricaSoloPagamentiConfigurati.Checked = True Then

            g_Comando = " select Codice, Descrizione from TabellaPagamenti Where Attivo = 1 " & "ORDER by Descrizione "

            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            ComandoSql_01.CommandText = g_Comando
            ComandoSql_01.Connection = ConnessioneDB

            Dim Documento As OleDb.OleDbDataReader = ComandoSql_01.ExecuteReader
            If Documento.HasRows = True Then
                Do While Documento.Read
                    If IsDBNull(Documento("Codice")) = False Then
                        ' A row with an empty code is left out of both lists together, which keeps
                        ' their positions aligned.
                        If Documento("Codice") <> "" Then
                            Pagamento.Items.Add(Documento("Descrizione"))
                            CodicePagamento.Items.Add(Documento("Codice"))
                        End If
                    End If
                Loop
            End If
            Documento.Close()
        Else

            ' Grouping on Pagamento and CodicePagamento yields one row per distinct pair. First()
            ' then reads that pair, and Indice > 0 limits the rows to positive indices.
            g_Comando = " select First(CodicePagamento) as PrimoCodice, First(Pagamento) as PrimoPagamento from TabellaDocumenti where Indice > 0 group by Pagamento, CodicePagamento " & "ORDER by Pagamento "

            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            ComandoSql_01.CommandText = g_Comando
            ComandoSql_01.Connection = ConnessioneDB

            Dim Documento As OleDb.OleDbDataReader = ComandoSql_01.ExecuteReader
            If Documento.HasRows = True Then
                Do While Documento.Read
                    ' Here the description, not the code, decides whether the pair is listed.
                    If IsDBNull(Documento("PrimoPagamento")) = False Then
                        If Documento("PrimoPagamento") <> "" Then
                            Pagamento.Items.Add(Documento("PrimoPagamento"))
                            CodicePagamento.Items.Add(Documento("PrimoCodice"))
                        End If
                    End If
                Loop
            End If
            Documento.Close()
        End If


    End Sub

    ''' <summary>
    ''' Moves the code combo to the same position, so CodicePagamento.Text becomes the code of the
    ''' chosen description.
    ''' </summary>
    Private Sub Pagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Pagamento.SelectedIndexChanged

        CodicePagamento.SelectedIndex = Pagamento.SelectedIndex
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Only aligns the code combo; unlike the other filters, it does not refresh the grid.
    ''' </summary>
    Private Sub Doc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Doc.SelectedIndexChanged

        CodiceDocumentoPartenza.SelectedIndex = Doc.SelectedIndex

    End Sub

    Private Sub DocArrivo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DocArrivo.SelectedIndexChanged

        CodiceDocumentoArrivo.SelectedIndex = DocArrivo.SelectedIndex
        CaricaParametriDocumento()

    End Sub

    ''' <summary>
    ''' Sets the DaTerzi checkbox from the DocumentoDaTerzi flag of the parameters tied to the
    ''' destination document code. Only the first matching row is read. When no row exists, the
    ''' checkbox keeps its previous state. This query is sent as written, without
    ''' TraduciQueryPerSQL.
    ''' </summary>
    Sub CaricaParametriDocumento()

        Dim ComandoSql_01 As New OleDb.OleDbCommand
        g_Comando = "Select DocumentoDaTerzi FROM TabellaParametriDocumenti where CodiceDocumentoAssociato = " & "'" & ConvertiInStringa(CodiceDocumentoArrivo.Text) & "' "

        ComandoSql_01.CommandText = g_Comando
        ComandoSql_01.Connection = ConnessioneDB

        Dim Documento As OleDb.OleDbDataReader = ComandoSql_01.ExecuteReader
        If Documento.HasRows = True Then
            Documento.Read()

            DaTerzi.Checked = Documento("DocumentoDaTerzi")

        End If
        Documento.Close()

    End Sub

    ''' <summary>
    ''' Setting CodiceAgente.SelectedIndex raises CodiceAgente_SelectedIndexChanged when the index
    ''' differs. That handler sets Agente back to the same index, which raises nothing further, so
    ''' the mirroring stops after one round. The label reads, for example, "(5 %)" when
    ''' TrovaPercentualeAgente returns 5, and it is hidden for the blank entry.
    ''' </summary>
    Private Sub Agente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Agente.SelectedIndexChanged

        CodiceAgente.SelectedIndex = Agente.SelectedIndex
        If CodiceAgente.Text <> "" Then
            PercentualeProvvigioneAgente.Visible = True
            PercentualeProvvigioneAgente.Text = "(" & TrovaPercentualeAgente(CodiceAgente.Text) & " %)"
        Else
            PercentualeProvvigioneAgente.Visible = False
            PercentualeProvvigioneAgente.Text = ""
        End If
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Mirror of Agente_SelectedIndexChanged for a change made from the code combo.
    ''' </summary>
    Private Sub CodiceAgente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceAgente.SelectedIndexChanged

        Agente.SelectedIndex = CodiceAgente.SelectedIndex
        If CodiceAgente.Text <> "" Then
            PercentualeProvvigioneAgente.Visible = True
            PercentualeProvvigioneAgente.Text = "(" & TrovaPercentualeAgente(CodiceAgente.Text) & " %)"
        Else
            PercentualeProvvigioneAgente.Visible = False
            PercentualeProvvigioneAgente.Text = ""
        End If
        AggiornaGriglia()

    End Sub

    Private Sub GrigliaDocumenti_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaDocumenti.ColumnHeaderMouseClick

        ' Sets IndiceTMP back to 0 whenever a column header of GrigliaDocumenti is clicked.
        IndiceTMP = 0

    End Sub

    Private Sub CambiaOrdinamento_Click(sender As Object, e As EventArgs) Handles CambiaOrdinamento.Click

        ' CAMBIA ORDINE PER COLONNA SELEZIONATA (ASC vs DESC)

        If LeggiVarString("F_RaggruppamentoDocumenti_Ordinamento") = "Desc" Or LeggiVarString("F_RaggruppamentoDocumenti_Ordinamento") = "" Then
            ScriviVarString("F_RaggruppamentoDocumenti_Ordinamento", "Asc")
        Else
            ScriviVarString("F_RaggruppamentoDocumenti_Ordinamento", "Desc")
        End If

        AggiornaGriglia()

    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Opens F_ComunicazioneDataBaseWeb modally inside DoWork, so the worker's work ends when
        ' the dialog is closed.
        F_ComunicazioneDataBaseWeb.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns True, after warning the user, when some document in the same year as the destination
    ''' is out of sequence with it. Out of sequence means dated later with a lower number, or dated
    ''' earlier with a higher number. Example: destination number 10 dated 15 March clashes with an
    ''' existing number 8 dated 20 March. Documents with exactly the same date are never counted.
    ''' DataDocumentoArrivo.Text must parse with DateValue, and a non-numeric number reads as 0
    ''' through Val.
    ''' </summary>
    Function EsistenzaDataDocumentoAntecedente() As Boolean

        Dim ComandoSql As New OleDb.OleDbCommand
        Dim Esistenza As Boolean = False


        ' Without a numbering group, only documents of the same destination code are compared.
        If GruppoNumerazioneArrivo.Text = "" Then

            g_Comando = " Select Indice " &
                        "FROM TabellaDocumenti " &
                        "WHERE TabellaDocumenti.CodiceDocumento = " & "'" & ConvertiInStringa(CodiceDocumentoArrivo.Text) & "'" &
                        " and Year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumentoArrivo.Text)) &
                        "  and ((TabellaDocumenti.datadocumento > datevalue(" & "'" & (DateValue(DataDocumentoArrivo.Text)) & "'" & ")" &
                        " and TabellaDocumenti.numerodocumento < " & Val(NumeroDocumentoArrivo.Text) & ")" &
                        "  or (TabellaDocumenti.datadocumento < datevalue(" & "'" & (DateValue(DataDocumentoArrivo.Text)) & "'" &
                        ")" & " and TabellaDocumenti.numerodocumento > " & Val(NumeroDocumentoArrivo.Text) & "))"

            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            ComandoSql.CommandText = g_Comando
            ComandoSql.Connection = ConnessioneDB

            Dim RecordsetTemp As OleDb.OleDbDataReader = ComandoSql.ExecuteReader
            If RecordsetTemp.HasRows = True Then
                ' The result rests only on whether any row exists; the row read here is not used.
                RecordsetTemp.Read()
                Esistenza = True
                MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", vbInformation)
            End If
            RecordsetTemp.Close()

        Else

            ' With a numbering group, the LEFT JOIN to TabellaTipiDiDocumenti compares every
            ' document whose type belongs to that group, so documents of different types sharing
            ' one sequence are checked together.
            g_Comando = " select TabellaDocumenti.Indice " &
                "from TabellaDocumenti LEFT JOIN TabellaTipiDiDocumenti ON TabellaTipiDiDocumenti.Codice = TabellaDocumenti.CodiceDocumento " &
                " where TabellaTipiDiDocumenti.Gruppo = '" & ConvertiInStringa(GruppoNumerazioneArrivo.Text) & "'" &
                " and Year(TabellaDocumenti.datadocumento) = " & Year(DateValue(DataDocumentoArrivo.Text)) &
                "  and ((TabellaDocumenti.datadocumento > datevalue(" & "'" & (DateValue(DataDocumentoArrivo.Text)) & "'" & ")" &
                " and TabellaDocumenti.numerodocumento < " & Val(NumeroDocumentoArrivo.Text) & ")" &
                "  or (TabellaDocumenti.datadocumento < datevalue(" & "'" & (DateValue(DataDocumentoArrivo.Text)) & "'" & ")" & " and TabellaDocumenti.numerodocumento > " & Val(NumeroDocumentoArrivo.Text) & " )) "

            If g_ArchivioinCloud = True Then g_Comando = TraduciQueryPerSQL(g_Comando)
            ComandoSql.CommandText = g_Comando
            ComandoSql.Connection = ConnessioneDB

            Dim RecordsetTemp As OleDb.OleDbDataReader = ComandoSql.ExecuteReader
            If RecordsetTemp.HasRows = True Then
                RecordsetTemp.Read()
                Esistenza = True
                MsgBox("Attenzione, ci sono incongruenze nella data del documento (non può essere inferiore a quella di un documento precedente o maggiore di quella di un documento successivo), impossibile memorizzare!", vbInformation)
            End If
            RecordsetTemp.Close()

        End If

        Return Esistenza

    End Function

    Public Sub PulisciCampiCommessa()

        IndiceCommessa.Text = ""
        CodiceCommessa.Text = ""
        DescrizioneCommessa.Text = ""

    End Sub

    ''' <summary>
    ''' Loads active jobs, sorted by description, into IndiceCommessa and DescrizioneCommessa in
    ''' step, each list led by an empty item, so the same index means the same job. With On Error
    ''' Resume Next, a failed query leaves both combos holding only the blank item.
    ''' </summary>
    Public Sub CaricaComboCommesse()

        On Error Resume Next

        Dim ComandoSql As New OleDb.OleDbCommand

        DescrizioneCommessa.Text = ""

        DescrizioneCommessa.Items.Clear()
        DescrizioneCommessa.Items.Add("")

        IndiceCommessa.Text = ""

        IndiceCommessa.Items.Clear()
        IndiceCommessa.Items.Add("")

        g_Comando = "Select Indice, Descrizione " &
            "FROM TabellaCommesse " &
            "WHERE attiva = 1 " &
            "order by Descrizione "

        ComandoSql.CommandText = g_Comando
        ComandoSql.Connection = ConnessioneDB

        Dim Modello As OleDb.OleDbDataReader = ComandoSql.ExecuteReader
        If Modello IsNot Nothing AndAlso Modello.HasRows = True Then
            Do While Modello.Read
                IndiceCommessa.Items.Add(Modello("Indice"))
                DescrizioneCommessa.Items.Add(Modello("Descrizione"))
            Loop
        End If
        Modello.Close()

        On Error GoTo 0

    End Sub

    Private Sub DescrizioneCommessa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DescrizioneCommessa.SelectedIndexChanged

        On Error Resume Next

        ' Takes the job index at the same position from the parallel list; with no selection,
        ' Items(-1) raises an error that On Error Resume Next skips.
        IndiceCommessa.Text = IndiceCommessa.Items(DescrizioneCommessa.SelectedIndex)

        Me.Cursor = Cursors.WaitCursor
        CaricaDatiCommessa("Indice")
        Me.Cursor = Cursors.Default


        ' Only when the archive is in the cloud and not a local SQL one, the description combo's
        ' style is cycled through Simple and back, with pending messages processed in between.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            DescrizioneCommessa.DropDownStyle = ComboBoxStyle.Simple
            Application.DoEvents()
            DescrizioneCommessa.DropDownStyle = ComboBoxStyle.DropDown
        End If

        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Tramite must be "Indice" or "Codice"; any other value leaves g_Comando with the text of the
    ''' previous query, and that query runs instead.
    ''' </summary>
    Sub CaricaDatiCommessa(ByVal Tramite As String)

        Dim ComandoSQL As New OleDb.OleDbCommand

        Select Case Tramite
            Case Is = "Indice"
                g_Comando = " select * from TabellaCommesse where indice = " & Val(IndiceCommessa.Text) & " "
            Case Is = "Codice"
                g_Comando = " select * from TabellaCommesse where Codice = '" & ConvertiInstringa(CodiceCommessa.Text) & "' "
        End Select

        ComandoSQL.CommandText = g_Comando
        ComandoSQL.Connection = ConnessioneDB

        Dim Categoria As OleDb.OleDbDataReader = ComandoSQL.ExecuteReader

        Try
        If Categoria.HasRows = True Then

            Categoria.Read()

            ' Indice and Codice are assigned directly, while Descrizione goes through ToString, so
            ' a null description becomes empty text. The Finally block closes the reader even if
            ' one of these assignments throws.
            IndiceCommessa.Text = Categoria("Indice")
            CodiceCommessa.Text = Categoria("Codice")
            DescrizioneCommessa.Text = Categoria("Descrizione").ToString()

        Else

            ' When no job matches, all three job fields are cleared, including when the blank
            ' entry (index 0, Val("") = 0) was chosen.
            PulisciCampiCommessa()

        End If
        Finally
            Categoria.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Enter (code 13) moves focus to the description combo and swallows the key; the final
    ''' assignment leaves Handled False for every other key, so typing passes through.
    ''' </summary>
    Private Sub CodiceCommessa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CodiceCommessa.KeyPress

        Select Case Asc(e.KeyChar())
            Case 13 : e.Handled = True : DescrizioneCommessa.Focus()
        End Select

        e.Handled = (Convert.ToInt32(e.KeyChar) = 13)

    End Sub

    ''' <summary>
    ''' Rebuilds GrigliaTEMP from scratch: it detaches any data source, cuts the rows to one,
    ''' removes every column and then inserts 16 text columns. Their order must match the cell
    ''' indices used in InserisciRigaDocumento; for example "Sconti" at index 6 receives ScontoTEXT.
    ''' </summary>
    Public Sub DimensionaGrigliaTEMP()

        GrigliaTEMP.DataSource = Nothing
        GrigliaTEMP.RowCount = 1
        ' No current cell while the columns go (Mono reads the removed cell otherwise).
        GrigliaTEMP.CurrentCell = Nothing
        GrigliaTEMP.ColumnCount = 0
        GrigliaTEMP.Refresh()

        Dim Colonna1 As New DataGridViewTextBoxColumn
        Dim Colonna2 As New DataGridViewTextBoxColumn
        Dim Colonna3 As New DataGridViewTextBoxColumn
        Dim Colonna4 As New DataGridViewTextBoxColumn
        Dim Colonna5 As New DataGridViewTextBoxColumn
        Dim Colonna6 As New DataGridViewTextBoxColumn
        Dim Colonna7 As New DataGridViewTextBoxColumn
        Dim Colonna8 As New DataGridViewTextBoxColumn
        Dim Colonna9 As New DataGridViewTextBoxColumn
        Dim Colonna10 As New DataGridViewTextBoxColumn
        Dim Colonna11 As New DataGridViewTextBoxColumn
        Dim Colonna12 As New DataGridViewTextBoxColumn
        Dim Colonna13 As New DataGridViewTextBoxColumn
        Dim Colonna14 As New DataGridViewTextBoxColumn
        Dim Colonna15 As New DataGridViewTextBoxColumn
        Dim Colonna16 As New DataGridViewTextBoxColumn

        Colonna1.HeaderText = "IndiceDocumento"
        Colonna1.Width = 100

        Colonna2.HeaderText = "Codice"
        Colonna2.Width = 100

        Colonna3.HeaderText = "Descrizione"
        Colonna3.Width = 100

        Colonna4.HeaderText = "UM"
        Colonna4.Width = 100

        Colonna5.HeaderText = "Qta"
        Colonna5.Width = 100

        Colonna6.HeaderText = "PrezzoUnitario"
        Colonna6.Width = 100

        Colonna7.HeaderText = "Sconti"
        Colonna7.Width = 100

        Colonna8.HeaderText = "Sconto1"
        Colonna8.Width = 100

        Colonna9.HeaderText = "Sconto2"
        Colonna9.Width = 100

        Colonna10.HeaderText = "C.Iva"
        Colonna10.Width = 50

        Colonna11.HeaderText = "PrezzoTotale"
        Colonna11.Width = 100

        Colonna12.HeaderText = "Rit."
        Colonna12.Width = 50

        Colonna13.HeaderText = "Art."
        Colonna13.Width = 50

        Colonna14.HeaderText = "Seriale"
        Colonna14.Width = 100

        Colonna15.HeaderText = "NumeroLotto"
        Colonna15.Width = 100

        Colonna16.HeaderText = "ScadenzaLotto"
        Colonna16.Width = 100

        ' Inserting at ascending positions from 0 places the columns in the order Colonna1 to
        ' Colonna16.
        GrigliaTEMP.Columns.Insert(0, Colonna1)
        GrigliaTEMP.Columns.Insert(1, Colonna2)
        GrigliaTEMP.Columns.Insert(2, Colonna3)
        GrigliaTEMP.Columns.Insert(3, Colonna4)
        GrigliaTEMP.Columns.Insert(4, Colonna5)
        GrigliaTEMP.Columns.Insert(5, Colonna6)
        GrigliaTEMP.Columns.Insert(6, Colonna7)
        GrigliaTEMP.Columns.Insert(7, Colonna8)
        GrigliaTEMP.Columns.Insert(8, Colonna9)
        GrigliaTEMP.Columns.Insert(9, Colonna10)
        GrigliaTEMP.Columns.Insert(10, Colonna11)
        GrigliaTEMP.Columns.Insert(11, Colonna12)
        GrigliaTEMP.Columns.Insert(12, Colonna13)
        GrigliaTEMP.Columns.Insert(13, Colonna14)
        GrigliaTEMP.Columns.Insert(14, Colonna15)
        GrigliaTEMP.Columns.Insert(15, Colonna16)

        ' Leaves the rebuilt grid with no selected cell.
        GrigliaTEMP.ClearSelection()

    End Sub

End Class
