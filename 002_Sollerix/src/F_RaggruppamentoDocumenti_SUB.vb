Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Questa funzione inserisce le righe della Griglia Temporanea nella Griglia del Documento chiamante.
    ''' </summary>
    Public Sub InserisciRigheInDocumento()

        ' Copies each GrigliaTEMP row into a new row of F_Documenti.Righe, fills in that row's
        ' total and recalculates the document totals. If GrigliaTEMP has no rows, the loop never
        ' runs and the document is left unchanged. Rows are appended in the order they appear in
        ' GrigliaTEMP.
        For Riga As Integer = 0 To GrigliaTEMP.RowCount - 1

            ' Rows.Add appends an empty row. Every following line reaches it as RowCount - 2,
            ' which is the new row only while the grid keeps its user-add placeholder row last.
            ' Example: 3 document rows plus the placeholder give RowCount 4; after Add, RowCount
            ' is 5 and the new row sits at index 3 = 5 - 2.
            F_Documenti.Righe.Rows.Add()

            ' Source and target columns are shifted by one here. Source columns 1, 2 and 3 fill
            ' target columns 0, 1 and 2, and source column 0 is never copied. A column added or
            ' moved in either grid has to be remapped on every line of this block.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(0).Value = GrigliaTEMP.Rows(Riga).Cells(1).Value
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = GrigliaTEMP.Rows(Riga).Cells(2).Value
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(2).Value = GrigliaTEMP.Rows(Riga).Cells(3).Value
            ' A quantity that converts to zero is left blank instead of showing zeros. Any other
            ' value is rounded by FormatNumber to g_DecimaliQta decimals. With g_DecimaliQta = 3,
            ' a quantity of 2.5 shows as 2.500 in the current culture's separators.
            If FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(4).Value) <> 0 Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(3).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(4).Value), g_DecimaliQta) Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(3).Value = ""
            ' This is the same blank-on-zero rule, applied to the price and rounded to
            ' g_DecimaliPrezzo decimals. Source column 5 lands in target column 4.
            If FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(5).Value) <> 0 Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(4).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(5).Value), g_DecimaliPrezzo) Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(4).Value = ""
            ' Target column 5 is not written here and keeps whatever the new row starts with.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(6).Value = GrigliaTEMP.Rows(Riga).Cells(6).Value
            ' Columns 7 and 8 use the blank-on-zero test, but when the value is not zero they copy
            ' the raw source value without formatting.
            If FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(7).Value) <> 0 Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(7).Value = GrigliaTEMP.Rows(Riga).Cells(7).Value Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(7).Value = ""
            If FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(8).Value) <> 0 Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(8).Value = GrigliaTEMP.Rows(Riga).Cells(8).Value Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(8).Value = ""
            ' Column 9 is copied as is, with no test or conversion.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(9).Value = GrigliaTEMP.Rows(Riga).Cells(9).Value
            ' Source column 10 follows the blank-on-zero rule with g_DecimaliPrezzo decimals.
            If FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(10).Value) <> 0 Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(10).Value = FormatNumber(FunzioniGenerali.ConvertiInNumeroPerDB(GrigliaTEMP.Rows(Riga).Cells(10).Value), g_DecimaliPrezzo) Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(10).Value = ""
            ' Val reads only a leading number from the text, so text that does not start with one
            ' becomes 0 instead of raising an error.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(11).Value = Val(GrigliaTEMP.Rows(Riga).Cells(11).Value)
            ' Source column 12 is read through FormattedValue, the text the grid displays, not its
            ' stored Value, and goes to target column 13. Target column 12 is not written by this
            ' block.
            F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(13).Value = Val(GrigliaTEMP.Rows(Riga).Cells(12).FormattedValue)

            ' Serial numbers are copied only when the document form has Seriali checked. Otherwise
            ' the cell gets an empty string.
            If F_Documenti.Seriali.Checked Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(20).Value = GrigliaTEMP.Rows(Riga).Cells(13).Value Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(20).Value = ""
            ' In a single-line If, every colon-separated statement after Then belongs to the Then
            ' branch, and every one after Else belongs to the Else branch. So lot columns 27 and
            ' 28 are either both written from source columns 14 and 15, or both set to an empty
            ' string.
            If F_Documenti.Lotti.Checked Then F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(27).Value = GrigliaTEMP.Rows(Riga).Cells(14).Value : F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(28).Value = GrigliaTEMP.Rows(Riga).Cells(15).Value Else F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(27).Value = "" : F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(28).Value = ""
            ' The indexer takes the column first, then the row, so this writes column 10 of the
            ' new row. It runs after the other cells are filled. Column 10 ends up holding
            ' TotaleRiga's result rounded to g_DecimaliValuta decimals, not the value copied into
            ' it above.
            F_Documenti.Righe(10, F_Documenti.Righe.RowCount - 2).Value = FormatNumber(F_Documenti.TotaleRiga(F_Documenti.Righe.RowCount - 2), g_DecimaliValuta)
            ' The document totals are recalculated once per copied row, inside the loop, rather
            ' than once at the end. The totals are therefore refreshed after every inserted row,
            ' and the work grows with the number of rows copied.
            F_Documenti.CalcolaTotali()

        Next

    End Sub

    ''' <summary>
    ''' Groups the documents listed in GrigliaDocumentiDaRaggruppare into one new document of the
    ''' chosen type, number and date: a reference line for each source (unless OmettiRiferimenti),
    ''' then its lines, collected in GrigliaTEMP and copied into F_Documenti, which saves it.
    ''' </summary>
    Private Sub Raggruppa_Click(sender As Object, e As EventArgs) Handles Raggruppa.Click

        If GrigliaDocumentiDaRaggruppare.RowCount = 0 Then
            MsgBox("Attenzione nessun documento inserito in elenco!", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf CodiceDocumentoArrivo.Text = "" Then
            MsgBox("Attenzione selezionare il codice documento da creare!", MsgBoxStyle.Critical)
            CodiceDocumentoArrivo.Focus()
            Exit Sub
        ElseIf EsistenzaDocumentoDaCreareInTrasformazione() Or EsistenzaDataDocumentoAntecedente() Then
            Exit Sub
        End If

        If MsgBox("Raggruppare i " & GrigliaDocumentiDaRaggruppare.RowCount & " documenti in: " & TipoDocumentoArrivo.Text & " N° " & NumeroDocumentoArrivo.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor
        DimensionaGrigliaTEMP()

        Dim Comando As New OleDb.OleDbCommand("Select * FROM TabellaRighe WHERE IndiceDocumento = ? ORDER BY Indice", ConnessioneDB)
        For Each Documento As DataGridViewRow In GrigliaDocumentiDaRaggruppare.Rows
            Dim IndiceDocumento As Long = Val(Documento.Cells(0).FormattedValue)
            If Not OmettiRiferimenti.Checked Then
                InserisciRigaDocumento(IndiceDocumento, "", "Rif. " & Documento.Cells(2).FormattedValue & " N° " & Documento.Cells(3).FormattedValue & Documento.Cells(4).FormattedValue & " del " & Documento.Cells(5).FormattedValue, "", 0, 0, "", 0, 0, "", 0, 0, 0, "", "", "")
            End If
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("@IndiceDocumento", IndiceDocumento)
            Dim Righe As OleDb.OleDbDataReader = Comando.ExecuteReader
            Do While Righe.Read
                If SoloRigheConPrezzo.Checked And Val(Righe("PrezzoUnitario") & "") = 0 Then Continue Do
                InserisciRigaDocumento(IndiceDocumento, Righe("Codice") & "", Righe("Descrizione255") & "", Righe("UM") & "", Val(Righe("Qta") & ""), Val(Righe("PrezzoUnitario") & ""), Righe("ScontoTEXT") & "", Val(Righe("Sconto1") & ""), Val(Righe("Sconto2") & ""), Righe("CodiceIva") & "", Val(Righe("Totale") & ""), Val(Righe("Ritenuta") & ""), Val(Righe("Articolo") & ""), Righe("Seriale") & "", Righe("NumeroLotto") & "", Righe("ScadenzaLotto") & "")
            Loop
            Righe.Close()
            If Not NonInserireRigaVuota.Checked Then InserisciRigaDocumento(IndiceDocumento, "", "", "", 0, 0, "", 0, 0, "", 0, 0, 0, "", "", "")
        Next

        g_RaggruppamentoDocumentiInCorso = True
        If VerificaFormAperto("F_Documenti") = True Then F_Documenti.Close()
        F_Documenti.WindowState = FormWindowState.Minimized
        F_Documenti.Show()
        F_Documenti.CodiceDocumento.Text = CodiceDocumentoArrivo.Text
        F_Documenti.NuovoDocumento_Click("", AcceptButton)
        F_Documenti.DataDocumento.Text = DataDocumentoArrivo.Text
        F_Documenti.NumeroDocumento.Text = NumeroDocumentoArrivo.Text
        ' The customer of the first document listed.
        Comando.CommandText = "Select IndiceAnagrafica FROM TabellaDocumenti WHERE Indice = ?"
        Comando.Parameters.Clear()
        Comando.Parameters.AddWithValue("@Indice", CLng(Val(GrigliaDocumentiDaRaggruppare.Rows(0).Cells(0).FormattedValue)))
        F_Documenti.IndiceAnagrafica.Text = Comando.ExecuteScalar() & ""
        F_Documenti.CaricaDatiAnagrafica("Indice")
        If CodicePagamento.Text <> "" Then
            F_Documenti.Pagamento.Text = Pagamento.Text
            F_Documenti.Pagamento_SelectedIndexChanged("", AcceptButton)
        End If
        InserisciRigheInDocumento()
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
        F_Documenti.SalvaDocumento_Click("", AcceptButton)
        g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False
        g_RaggruppamentoDocumentiInCorso = False

        If ImpostaFatturato.Checked And Val(F_Documenti.Indice.Text) <> 0 Then
            Dim Fatturato As New OleDb.OleDbCommand("UPDATE TabellaDocumenti SET Fatturato = 1 WHERE Indice = ?", ConnessioneDB)
            For Each Documento As DataGridViewRow In GrigliaDocumentiDaRaggruppare.Rows
                Fatturato.Parameters.Clear()
                Fatturato.Parameters.AddWithValue("@Indice", CLng(Val(Documento.Cells(0).FormattedValue)))
                Fatturato.ExecuteNonQuery()
            Next
        End If

        F_Documenti.WindowState = FormWindowState.Normal
        AggiornaGrigliaDocumentiDaRaggruppare()
        AggiornaGriglia()
        CodiceDocumentoArrivo_SelectedIndexChanged(Nothing, EventArgs.Empty)
        Cursor = Cursors.Default

    End Sub

#Region "Codice Documento"

    ''' <summary>
    ''' Evento che si genera al click sulla Label Partita Iva. In questa routine, quando si clicca sulla Label Partita Iva,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox della Partita Iva.
    ''' </summary>
    Private Sub LabelPartitaIva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelPartitaIva.Click
        ' The hint is hidden here as well as in GotFocus. Focus does nothing when the box cannot
        ' take focus, for example when it is disabled or hidden, and GotFocus then never runs.
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Partita Iva ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Partita Iva e viene selezionato eventuale testo nella Textbox Partita Iva.
    ''' </summary>
    Private Sub PartitaIva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus
        LabelPartitaIva.Visible = False
        ' Text is selected only when there is some, so typing replaces the old value in one go.
        If PartitaIva.Text <> "" Then PartitaIva.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Partita Iva perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Partita Iva. Inoltre, se l'indice anagrafica precedentemente trovato è
    ''' ancora uguale a zero (non è stata trovata alcuna anagrafica) e viene inserita una Partita Iva, allora viene effettuata una ricerca
    ''' dell'anagrafica in base alla Partita Iva contenuta nella Textbox PartitaIva.
    ''' </summary>
    Private Sub PartitaIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus
        If PartitaIva.Text = "" Then LabelPartitaIva.Visible = True Else LabelPartitaIva.Visible = False
        ' The lookup runs only while no customer record is loaded and a VAT number has been typed.
        ' IndiceAnagrafica reads as zero through Val, which includes an empty box. Once a record
        ' is loaded, changing this box does not search again. VB's And evaluates both sides every
        ' time.
        If Val(IndiceAnagrafica.Text) = 0 And PartitaIva.Text <> "" Then CaricaDatiAnagrafica("PartitaIva")
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Partita Iva viene modificato. In questa routine, quando l'utente
    ''' digita il testo della Partita Iva all'interno della Textbox della Partita Iva, il Testo Guida che si trova al di sopra della
    ''' Textbox della Partita Iva viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Partita Iva, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Partita Iva viene fatto riapparire.
    ''' </summary>
    Private Sub PartitaIva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.TextChanged
        ' The Focused test keeps the hint hidden while the user is clearing the box. It reappears
        ' when the text becomes empty while the box has no focus, or on LostFocus.
        If PartitaIva.Text = "" And PartitaIva.Focused = False Then LabelPartitaIva.Visible = True Else LabelPartitaIva.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Codice Fiscale. In questa routine, quando si clicca sulla Label Codice Fiscale,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del Codice Fiscale.
    ''' </summary>
    Private Sub LabelCodiceFiscale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCodiceFiscale.Click
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Codice Fiscale ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Codice Fiscale e viene selezionato eventuale testo nella Textbox Codice Fiscale.
    ''' </summary>
    Private Sub CodiceFiscale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.GotFocus
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then CodiceFiscale.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Codice Fiscale perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Codice Fiscale. Inoltre, se l'indice anagrafica precedentemente trovato è
    ''' ancora uguale a zero (non è stata trovata alcuna anagrafica) e viene inserito un Codice Fiscale, allora viene effettuata una ricerca
    ''' dell'anagrafica in base al Codice Fiscale contenuto nella Textbox CodiceFiscale.
    ''' </summary>
    Private Sub CodiceFiscale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.LostFocus
        If CodiceFiscale.Text = "" Then LabelCodiceFiscale.Visible = True Else LabelCodiceFiscale.Visible = False
        ' This follows the same rule as the VAT number, but searches by tax code.
        If Val(IndiceAnagrafica.Text) = 0 And CodiceFiscale.Text <> "" Then CaricaDatiAnagrafica("CodiceFiscale")
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Codice Fiscale viene modificato. In questa routine, quando l'utente
    ''' digita il testo del Codice Fiscale all'interno della Textbox del Codice Fiscale, il Testo Guida che si trova al di sopra della
    ''' Textbox del Codice Fiscale viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox del Codice Fiscale, allora il
    ''' Testo Guida che si trova al di sopra della Textbox del Codice Fiscale viene fatto riapparire.
    ''' </summary>
    Private Sub CodiceFiscale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.TextChanged
        If CodiceFiscale.Text = "" And CodiceFiscale.Focused = False Then LabelCodiceFiscale.Visible = True Else LabelCodiceFiscale.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Stato. In questa routine, quando si clicca sulla Label Stato,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox dello Stato.
    ''' </summary>
    Private Sub LabelStato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelStato.Click
        LabelStato.Visible = False
        Stato.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Stato ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Stato e viene selezionato eventuale testo nella Textbox Stato.
    ''' </summary>
    Private Sub Stato_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.GotFocus
        LabelStato.Visible = False
        If Stato.Text <> "" Then Stato.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Stato perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Stato.
    ''' </summary>
    Private Sub Stato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.LostFocus
        ' Only the hint is updated here; the address fields do not start a lookup.
        If Stato.Text = "" Then LabelStato.Visible = True Else LabelStato.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Stato viene modificato. In questa routine, quando l'utente
    ''' digita il testo dello Stato all'interno della Textbox dello Stato, il Testo Guida che si trova al di sopra della
    ''' Textbox dello Stato viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox dello Stato, allora il
    ''' Testo Guida che si trova al di sopra della Textbox dello Stato viene fatto riapparire.
    ''' </summary>
    Private Sub Stato_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stato.TextChanged
        If Stato.Text = "" And Stato.Focused = False Then LabelStato.Visible = True Else LabelStato.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Indirizzo. In questa routine, quando si clicca sulla Label Indirizzo,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox dell'Indirizzo.
    ''' </summary>
    Private Sub LabelIndirizzo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelIndirizzo.Click
        LabelIndirizzo.Visible = False
        Indirizzo.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Indirizzo ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Indirizzo e viene selezionato eventuale testo nella Textbox Indirizzo.
    ''' </summary>
    Private Sub Indirizzo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indirizzo.GotFocus
        LabelIndirizzo.Visible = False
        If Indirizzo.Text <> "" Then Indirizzo.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Indirizzo perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Indirizzo.
    ''' </summary>
    Private Sub Indirizzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indirizzo.LostFocus
        If Indirizzo.Text = "" Then LabelIndirizzo.Visible = True Else LabelIndirizzo.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Indirizzo viene modificato. In questa routine, quando l'utente
    ''' digita il testo dell'Indirizzo all'interno della Textbox dell'Indirizzo, il Testo Guida che si trova al di sopra della
    ''' Textbox dell'Indirizzo viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox dell'Indirizzo, allora il
    ''' Testo Guida che si trova al di sopra della Textbox dell'Indirizzo viene fatto riapparire.
    ''' </summary>
    Private Sub Indirizzo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Indirizzo.TextChanged
        If Indirizzo.Text = "" And Indirizzo.Focused = False Then LabelIndirizzo.Visible = True Else LabelIndirizzo.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label CAP. In questa routine, quando si clicca sulla Label CAP,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del CAP.
    ''' </summary>
    Private Sub LabelCap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCap.Click
        LabelCap.Visible = False
        Cap.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox CAP ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox CAP e viene selezionato eventuale testo nella Textbox CAP.
    ''' </summary>
    Private Sub Cap_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.GotFocus
        LabelCap.Visible = False
        If Cap.Text <> "" Then Cap.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox CAP perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox CAP.
    ''' </summary>
    Private Sub Cap_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.LostFocus
        If Cap.Text = "" Then LabelCap.Visible = True Else LabelCap.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox CAP viene modificato. In questa routine, quando l'utente
    ''' digita il testo del CAP all'interno della Textbox del CAP, il Testo Guida che si trova al di sopra della
    ''' Textbox del CAP viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox del CAP, allora il
    ''' Testo Guida che si trova al di sopra della Textbox del CAP viene fatto riapparire.
    ''' </summary>
    Private Sub Cap_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.TextChanged
        If Cap.Text = "" And Cap.Focused = False Then LabelCap.Visible = True Else LabelCap.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Comune. In questa routine, quando si clicca sulla Label Comune,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del Comune.
    ''' </summary>
    Private Sub LabelComune_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelComune.Click
        LabelComune.Visible = False
        Comune.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Comune ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Comune e viene selezionato eventuale testo nella Textbox Comune.
    ''' </summary>
    Private Sub Comune_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.GotFocus
        LabelComune.Visible = False
        If Comune.Text <> "" Then Comune.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Comune perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Comune.
    ''' </summary>
    Private Sub Comune_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.LostFocus
        If Comune.Text = "" Then LabelComune.Visible = True Else LabelComune.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Comune viene modificato. In questa routine, quando l'utente
    ''' digita il testo del Comune all'interno della Textbox del Comune, il Testo Guida che si trova al di sopra della
    ''' Textbox del Comune viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox del Comune, allora il
    ''' Testo Guida che si trova al di sopra della Textbox del Comune viene fatto riapparire.
    ''' </summary>
    Private Sub Comune_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Comune.TextChanged
        If Comune.Text = "" And Comune.Focused = False Then LabelComune.Visible = True Else LabelComune.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Provincia. In questa routine, quando si clicca sulla Label Provincia,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox della Provincia.
    ''' </summary>
    Private Sub LabelProvincia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelProvincia.Click
        LabelProvincia.Visible = False
        Provincia.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Provincia ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Provincia e viene selezionato eventuale testo nella Textbox Provincia.
    ''' </summary>
    Private Sub Provincia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia.GotFocus
        LabelProvincia.Visible = False
        If Provincia.Text <> "" Then Provincia.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Provincia perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Provincia.
    ''' </summary>
    Private Sub Provincia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia.LostFocus
        If Provincia.Text = "" Then LabelProvincia.Visible = True Else LabelProvincia.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Provincia viene modificato. In questa routine, quando l'utente
    ''' digita il testo della Provincia all'interno della Textbox della Provincia, il Testo Guida che si trova al di sopra della
    ''' Textbox della Provincia viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Provincia, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Provincia viene fatto riapparire.
    ''' </summary>
    Private Sub Provincia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Provincia.TextChanged
        If Provincia.Text = "" And Provincia.Focused = False Then LabelProvincia.Visible = True Else LabelProvincia.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Codice Anagrafica. In questa routine, quando si clicca sulla Label Codice Anagrafica,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del Codice Anagrafica.
    ''' </summary>
    Private Sub LabelCodice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCodiceAnagrafica.Click
        LabelCodiceAnagrafica.Visible = False
        CodiceAnagrafica.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Codice Anagrafica ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Codice Anagrafica e viene selezionato eventuale testo nella Textbox Codice Anagrafica.
    ''' </summary>
    Private Sub CodiceAnagrafica_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.GotFocus
        LabelCodiceAnagrafica.Visible = False
        If CodiceAnagrafica.Text <> "" Then CodiceAnagrafica.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Codice Anagrafica perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Codice Anagrafica. Se l'indice anagrafica precedentemente trovato è
    ''' ancora uguale a zero (non è stata trovata alcuna anagrafica), allora viene effettuata una ricerca dell'anagrafica
    ''' in base al Codice Anagrafica.
    ''' </summary>
    Private Sub CodiceAnagrafica_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.LostFocus
        If CodiceAnagrafica.Text = "" Then LabelCodiceAnagrafica.Visible = True Else LabelCodiceAnagrafica.Visible = False
        ' Unlike the VAT number and tax code handlers, this lookup does not check that the box has
        ' text. Leaving an empty code box while no record is loaded still calls
        ' CaricaDatiAnagrafica("Codice").
        If Val(IndiceAnagrafica.Text) = 0 Then CaricaDatiAnagrafica("Codice")
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Codice Anagrafica viene modificato. In questa routine, quando l'utente
    ''' digita il testo del Codice Anagrafica all'interno della Textbox della Codice Anagrafica, il Testo Guida che si trova al di sopra della
    ''' Textbox della Codice Anagrafica viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Codice Anagrafica, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Codice Anagrafica viene fatto riapparire.
    ''' </summary>
    Private Sub CodiceAnagrafica_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceAnagrafica.TextChanged
        If CodiceAnagrafica.Text = "" And CodiceAnagrafica.Focused = False Then LabelCodiceAnagrafica.Visible = True Else LabelCodiceAnagrafica.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label RagioneSociale. In questa routine, quando si clicca sulla Label RagioneSociale,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox della RagioneSociale.
    ''' </summary>
    Private Sub LabelRagioneSociale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox RagioneSociale ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox RagioneSociale e viene selezionato eventuale testo nella Textbox RagioneSociale.
    ''' </summary>
    Private Sub RagioneSociale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then RagioneSociale.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox RagioneSociale perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox RagioneSociale.
    ''' </summary>
    Private Sub RagioneSociale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus
        If RagioneSociale.Text = "" Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox RagioneSociale viene modificato. In questa routine, quando l'utente
    ''' digita il testo della RagioneSociale all'interno della Textbox della RagioneSociale, il Testo Guida che si trova al di sopra della
    ''' Textbox della RagioneSociale viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della RagioneSociale, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della RagioneSociale viene fatto riapparire.
    ''' </summary>
    Private Sub RagioneSociale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then LabelRagioneSociale.Visible = True Else LabelRagioneSociale.Visible = False
    End Sub

#End Region
#Region "Filtro di Ricerca dei Documenti da Raggruppare"

    ''' <summary>
    ''' Evento che si genera al click sulla Label della Data Documento in cui si deve inserire il filtro di ricerca. In questa routine
    ''' compare un calendario dove l'utente può scegliere una data da inserire nella Textbox della Data Documento;
    ''' quindi viene aggiornata la griglia e la Textbox ottiene il focus.
    ''' </summary>
    Private Sub LabelDalDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDalDocumento.Click
        ' With On Error Resume Next, an error in the dialog, the grid refresh or the focus call is
        ' skipped and the next statement runs, so the user sees no error message. On Error GoTo 0
        ' at the end switches this off again.
        On Error Resume Next

        ' The current box text is stored in the shared g_DataSelezionata before the calendar
        ' opens. The chosen date is read back from the same variable afterwards.
        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        ' When the shared value comes back empty, the box keeps its previous text.
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata

        ' The grid is refreshed whether or not the date changed.
        AggiornaGriglia()

        ' If the box did not already have focus, this raises Dal_GotFocus, which hides the hint
        ' and selects the date just set.
        Dal.Focus()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox della Data Documento ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox della Data Documento e viene selezionato eventuale testo nella Textbox della Data Documento.
    ''' </summary>
    Private Sub Dal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.GotFocus

        LabelDalDocumento.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()

    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox della Data Documento perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox della Data Documento.
    ''' </summary>
    Private Sub Dal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.LostFocus

        ' The hint is decided from the text as typed, before the normalisation below.
        If Dal.Text = "" Then LabelDalDocumento.Visible = True Else LabelDalDocumento.Visible = False

        ' ConvertiInData normalises the typed text, and the box is then emptied if IsDateCris
        ' rejects the result. So after leaving the box it holds either an accepted date or
        ' nothing.
        Dal.Text = FunzioniGenerali.ConvertiInData(Dal.Text)
        If FunzioniGenerali.IsDateCris(Dal.Text) = False Then Dal.Text = ""

    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox della Data Documento viene modificato. In questa routine, quando l'utente
    ''' digita il testo della Data Documento all'interno della Textbox della Data Documento, il Testo Guida che si trova al di sopra della
    ''' Textbox della Data Documento viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Data Documento, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Data Documento viene fatto riapparire.
    ''' </summary>
    Private Sub Dal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dal.TextChanged
        ' The same Focused test keeps the hint away while a date is being retyped.
        If Dal.Text = "" And Dal.Focused = False Then LabelDalDocumento.Visible = True Else LabelDalDocumento.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label della Data Documento in cui si deve inserire il filtro di ricerca. In questa routine
    ''' compare un calendario dove l'utente può scegliere una data da inserire nella Textbox della Data Documento;
    ''' quindi viene aggiornata la griglia e la Textbox ottiene il focus.
    ''' </summary>
    Private Sub LabelAlDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelAlDocumento.Click
        ' This follows the same flow as LabelDalDocumento_Click, applied to the end date of the
        ' range.
        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata

        AggiornaGriglia()

        Al.Focus()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox della Data Documento ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox della Data Documento e viene selezionato eventuale testo nella Textbox della Data Documento.
    ''' </summary>
    Private Sub Al_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.GotFocus

        LabelAlDocumento.Visible = False
        If Al.Text <> "" Then Al.SelectAll()

    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox della Data Documento perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox della Data Documento.
    ''' </summary>
    Private Sub Al_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.LostFocus

        If Al.Text = "" Then LabelAlDocumento.Visible = True Else LabelAlDocumento.Visible = False

        ' This applies the same normalise-then-empty rule as for Dal, to the end date.
        Al.Text = FunzioniGenerali.ConvertiInData(Al.Text)
        If FunzioniGenerali.IsDateCris(Al.Text) = False Then Al.Text = ""

    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox della Data Documento viene modificato. In questa routine, quando l'utente
    ''' digita il testo della Data Documento all'interno della Textbox della Data Documento, il Testo Guida che si trova al di sopra della
    ''' Textbox della Data Documento viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Data Documento, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Data Documento viene fatto riapparire.
    ''' </summary>
    Private Sub Al_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.TextChanged
        If Al.Text = "" And Al.Focused = False Then LabelAlDocumento.Visible = True Else LabelAlDocumento.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando viene rilasciato il tasto del Mouse sulla Checkbox dei Documenti Tutti. In questa routine
    ''' viene aggiornata la Griglia dei Documenti in base al tipo di documento selezionato
    ''' tramite Checkbox Tutti, Solo Fatturati o Solo Non Fatturati.
    ''' </summary>
    Private Sub Tutti_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tutti.MouseUp
        ' MouseUp is raised after the control has already processed the click, so the refresh sees
        ' the new check state. A change made from the keyboard raises no MouseUp and does not
        ' refresh here. A release outside the box, or with another mouse button, still triggers a
        ' refresh.
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando viene rilasciato il tasto del Mouse sulla Checkbox dei Documenti Solo Fatturati. In questa routine
    ''' viene aggiornata la Griglia dei Documenti in base al tipo di documento selezionato
    ''' tramite Checkbox Tutti, Solo Fatturati o Solo Non Fatturati.
    ''' </summary>
    Private Sub SoloFatturati_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloFatturati.MouseUp
        ' This is the same refresh as Tutti_MouseUp, with the same keyboard and mouse-button
        ' behaviour.
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando viene rilasciato il tasto del Mouse sulla Checkbox dei Documenti Solo Non Fatturati. In questa routine
    ''' viene aggiornata la Griglia dei Documenti in base al tipo di documento selezionato
    ''' tramite Checkbox Tutti, Solo Fatturati o Solo Non Fatturati.
    ''' </summary>
    Private Sub SoloNonFatturati_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloNonFatturati.MouseUp
        ' This is the same refresh as Tutti_MouseUp, with the same keyboard and mouse-button
        ' behaviour.
        AggiornaGriglia()
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Codice Commessa. In questa routine, quando si clicca sulla Label Codice Commessa,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del Codice Commessa.
    ''' </summary>
    Private Sub LabelCodiceCommessa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCodiceCommessa.Click
        LabelCodiceCommessa.Visible = False
        CodiceCommessa.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Codice Commessa ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Codice Commessa e viene selezionato eventuale testo nella Textbox Codice Commessa.
    ''' </summary>
    Private Sub CodiceCommessaGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceCommessa.GotFocus
        LabelCodiceCommessa.Visible = False
        If CodiceCommessa.Text <> "" Then CodiceCommessa.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Codice Commessa perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Codice Commessa. Se l'indice della commessa precedentemente trovato è
    ''' ancora uguale a zero (non è stata trovata alcuna commessa), allora viene effettuata una ricerca della Commessa
    ''' in base al Codice Commessa.
    ''' </summary>
    Private Sub CodiceCommessa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceCommessa.LostFocus
        If CodiceCommessa.Text = "" Then LabelCodiceCommessa.Visible = True Else LabelCodiceCommessa.Visible = False
        ' Like the customer code, this runs whenever IndiceCommessa is still zero, even when the
        ' code box is empty.
        If Val(IndiceCommessa.Text) = 0 Then CaricaDatiCommessa("Codice")
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Codice Commessa viene modificato. In questa routine, quando l'utente
    ''' digita il testo del Codice Commessa all'interno della Textbox della Codice Commessa, il Testo Guida che si trova al di sopra della
    ''' Textbox della Codice Commessa viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Codice Commessa, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Codice Commessa viene fatto riapparire.
    ''' </summary>
    Private Sub CodiceCommessa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceCommessa.TextChanged
        If CodiceCommessa.Text = "" And CodiceCommessa.Focused = False Then LabelCodiceCommessa.Visible = True Else LabelCodiceCommessa.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena nel caso in cui vengano aggiunte delle righe all'interno della Griglia dei Documenti da Raggruppare. In questa
    ''' routine, quando si aggiunge una riga, viene contato il numero di righe nella Griglia DocumentiDaRaggruppare e, se non è uguale a zero, viene
    ''' visualizzato il Numero delle Righe presenti nella Label NumeroDocumentiDaRaggruppare.
    ''' </summary>
    Private Sub GrigliaDocumentiDaRaggruppare_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaDocumentiDaRaggruppare.RowsAdded
        ' RowsAdded shows the grid's whole RowCount after the addition, not only the rows just
        ' added. Example: adding 2 rows to a grid of 3 shows "N° Documenti Selezionati da
        ' Raggruppare: 5".
        If GrigliaDocumentiDaRaggruppare.RowCount > 0 Then LabelNumeroDocumentiDaRaggruppare.Text = "N° Documenti Selezionati da Raggruppare: " & GrigliaDocumentiDaRaggruppare.RowCount Else LabelNumeroDocumentiDaRaggruppare.Text = ""
    End Sub

    ''' <summary>
    ''' Evento che si scatena nel caso in cui vengano eliminate delle righe all'interno della Griglia dei Documenti da Raggruppare. In questa
    ''' routine, quando si elimina una riga, viene contato il numero di righe nella Griglia DocumentiDaRaggruppare e, se non è uguale a zero, viene
    ''' visualizzato il Numero delle Righe presenti nella Label NumeroDocumentiDaRaggruppare.
    ''' </summary>
    Private Sub GrigliaDocumentiDaRaggruppare_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaDocumentiDaRaggruppare.RowsRemoved
        ' After the last row is removed, RowCount is 0 and the label is emptied rather than
        ' showing a count of zero.
        If GrigliaDocumentiDaRaggruppare.RowCount > 0 Then LabelNumeroDocumentiDaRaggruppare.Text = "N° Documenti Selezionati da Raggruppare: " & GrigliaDocumentiDaRaggruppare.RowCount Else LabelNumeroDocumentiDaRaggruppare.Text = ""
    End Sub

#End Region

#Region "Destinazione Diversa"

    ''' <summary>
    ''' Evento che si genera al click sulla Label Destinazione Diversa. In questa routine, quando si clicca sulla Label Destinazione Diversa,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox della Destinazione Diversa.
    ''' </summary>
    Private Sub LabelDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDestinazione.Click
        LabelDestinazione.Visible = False
        ' Clicking this hint moves focus to RagioneSocialeDestinazione, whose GotFocus also hides
        ' LabelDestinazione.
        RagioneSocialeDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Destinazione Diversa ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Destinazione Diversa e viene selezionato eventuale testo nella Textbox Destinazione Diversa.
    ''' </summary>
    Private Sub RagioneSocialeDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.GotFocus
        LabelDestinazione.Visible = False
        If RagioneSocialeDestinazione.Text <> "" Then RagioneSocialeDestinazione.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Destinazione Diversa perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Destinazione Diversa.
    ''' </summary>
    Private Sub RagioneSocialeDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.LostFocus
        If RagioneSocialeDestinazione.Text = "" Then LabelDestinazione.Visible = True Else LabelDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Destinazione Diversa viene modificato. In questa routine, quando l'utente
    ''' digita il testo della Destinazione Diversa all'interno della Textbox della Destinazione Diversa, il Testo Guida che si trova al di sopra della
    ''' Textbox della Destinazione Diversa viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox della Destinazione Diversa, allora il
    ''' Testo Guida che si trova al di sopra della Textbox della Destinazione Diversa viene fatto riapparire.
    ''' </summary>
    Private Sub RagioneSocialeDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RagioneSocialeDestinazione.TextChanged
        If RagioneSocialeDestinazione.Text = "" And RagioneSocialeDestinazione.Focused = False Then LabelDestinazione.Visible = True Else LabelDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Indirizzo. In questa routine, quando si clicca sulla Label Indirizzo,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox dell'Indirizzo.
    ''' </summary>
    Private Sub LabelIndirizzoDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelIndirizzoDestinazione.Click
        LabelIndirizzoDestinazione.Visible = False
        IndirizzoDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Indirizzo ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Indirizzo e viene selezionato eventuale testo nella Textbox Indirizzo.
    ''' </summary>
    Private Sub IndirizzoDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.GotFocus
        LabelIndirizzoDestinazione.Visible = False
        If IndirizzoDestinazione.Text <> "" Then IndirizzoDestinazione.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Indirizzo perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Indirizzo.
    ''' </summary>
    Private Sub IndirizzoDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.LostFocus
        If IndirizzoDestinazione.Text = "" Then LabelIndirizzoDestinazione.Visible = True Else LabelIndirizzoDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Indirizzo viene modificato. In questa routine, quando l'utente
    ''' digita il testo dell'Indirizzo all'interno della Textbox dell'Indirizzo, il Testo Guida che si trova al di sopra della
    ''' Textbox dell'Indirizzo viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox dell'Indirizzo, allora il
    ''' Testo Guida che si trova al di sopra della Textbox dell'Indirizzo viene fatto riapparire.
    ''' </summary>
    Private Sub IndirizzoDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IndirizzoDestinazione.TextChanged
        If IndirizzoDestinazione.Text = "" And IndirizzoDestinazione.Focused = False Then LabelIndirizzoDestinazione.Visible = True Else LabelIndirizzoDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label CAP Destinazione. In questa routine, quando si clicca sulla Label CAP Destinazione,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del CAP Destinazione.
    ''' </summary>
    Private Sub LabelCapDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCapDestinazione.Click
        LabelCapDestinazione.Visible = False
        CapDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox CAP Destinazione ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox CAP Destinazione e viene selezionato eventuale testo nella Textbox CAP Destinazione.
    ''' </summary>
    Private Sub CapDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.GotFocus
        LabelCapDestinazione.Visible = False
        If CapDestinazione.Text <> "" Then CapDestinazione.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox CAP Destinazione perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox CAP Destinazione.
    ''' </summary>
    Private Sub CapDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.LostFocus
        If CapDestinazione.Text = "" Then LabelCapDestinazione.Visible = True Else LabelCapDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox CAP Destinazione viene modificato. In questa routine, quando l'utente
    ''' digita il testo del CAP Destinazione all'interno della Textbox del CAP Destinazione, il Testo Guida che si trova al di sopra della
    ''' Textbox del CAP Destinazione viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox del CAP Destinazione, allora il
    ''' Testo Guida che si trova al di sopra della Textbox del CAP Destinazione viene fatto riapparire.
    ''' </summary>
    Private Sub CapDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CapDestinazione.TextChanged
        If CapDestinazione.Text = "" And CapDestinazione.Focused = False Then LabelCapDestinazione.Visible = True Else LabelCapDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Comune Destinazione. In questa routine, quando si clicca sulla Label Comune Destinazione,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox del Comune Destinazione.
    ''' </summary>
    Private Sub LabelComuneDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelComuneDestinazione.Click
        LabelComuneDestinazione.Visible = False
        ComuneDestinazione.Focus()
    End Sub

    ''' <summary>
    ''' Evento che si genera quando la Textbox Comune Destinazione ottiene il focus. In questa routine viene fatto sparire il testo guida
    ''' ubicato sopra la Textbox Comune Destinazione e viene selezionato eventuale testo nella Textbox Comune Destinazione.
    ''' </summary>
    Private Sub ComuneDestinazione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.GotFocus
        LabelComuneDestinazione.Visible = False
        If ComuneDestinazione.Text <> "" Then ComuneDestinazione.SelectAll()
    End Sub

    ''' <summary>
    ''' Evento che si scatena quando la Textbox Comune Destinazione perde il focus. In questa routine, in base al testo digitato o eliminato,
    ''' viene fatto apparire o sparire il testo guida ubicato sopra la Textbox Comune Destinazione.
    ''' </summary>
    Private Sub ComuneDestinazione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.LostFocus
        If ComuneDestinazione.Text = "" Then LabelComuneDestinazione.Visible = True Else LabelComuneDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si scatena ogni volta che il testo contenuto nella Textbox Comune Destinazione viene modificato. In questa routine, quando l'utente
    ''' digita il testo del Comune Destinazione all'interno della Textbox del Comune Destinazione, il Testo Guida che si trova al di sopra della
    ''' Textbox del Comune Destinazione viene fatto sparire. Inoltre, quando l'utente elimina tutto il testo presente nella Textbox del Comune Destinazione, allora il
    ''' Testo Guida che si trova al di sopra della Textbox del Comune Destinazione viene fatto riapparire.
    ''' </summary>
    Private Sub ComuneDestinazione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuneDestinazione.TextChanged
        If ComuneDestinazione.Text = "" And ComuneDestinazione.Focused = False Then LabelComuneDestinazione.Visible = True Else LabelComuneDestinazione.Visible = False
    End Sub

    ''' <summary>
    ''' Evento che si genera al click sulla Label Provincia Destinazione. In questa routine, quando si clicca sulla Label Provincia Destinazione,
    ''' essa diventre invisibile così da permettere la scrittura nella Textbox della Provincia Destinazione.
    ''' </summary>
    Private Sub LabelProvinciaDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelProvinciaDestinazione.Click
        LabelProvinciaDestinazione.Visible = False
        ' This hint follows the same click-to-focus rule as the other destination fields.
        ProvinciaDestinazione.Focus()
    End Sub

#End Region

End Class
