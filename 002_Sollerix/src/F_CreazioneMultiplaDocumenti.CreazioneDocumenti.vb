' Creates one document per customer listed in GrigliaClienti by driving the F_Documenti form,
' which it opens minimized. For each customer it loads the customer's data, applies the payment
' choices, copies every row of RigheCreazioneMultiplaDocumenti into F_Documenti.Righe,
' recalculates totals and saves. It then starts a new blank document for the next customer. The
' global flag g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti is raised only around each
' save. After the run a log entry is written unless logging is disabled, and a timer later resets
' the progress bar.
Imports System.Data.OleDb

Partial Public Class F_CreazioneMultiplaDocumenti
    Inherits System.Windows.Forms.Form

    Private Sub CreaDocumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaDocumenti.Click

        Dim Comando As New OleDbCommand

        Dim n As Integer
        Dim c As Integer

        If GrigliaClienti.RowCount = 0 Then
            MsgBox("Attenzione nessun cliente inserito in elenco!", MsgBoxStyle.Critical)
            Exit Sub

        ElseIf CodicePrimoDocumento.Text = "" Then
            MsgBox("Attenzione selezionare il codice documento da creare!", MsgBoxStyle.Critical)
            CodicePrimoDocumento.Focus()
            Exit Sub

        ElseIf RigheCreazioneMultiplaDocumenti.RowCount <= 1 Then
            MsgBox("Attenzione, inserire le righe del documento!", MsgBoxStyle.Critical)
            RigheCreazioneMultiplaDocumenti.Focus()
            ' Puts the cursor in the first column of that last row, so the user can start typing.
            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)
            Exit Sub

        ElseIf EsistenzaDocumentoDiPartenza() Then
            Exit Sub

        ElseIf EsistenzaDataDocumentoAntecedente() Then
            DataPrimoDocumento.Focus()
            Exit Sub
        End If

        ' DefaultButton2 makes No the default, so pressing Enter cancels the run.
        If MsgBox("Procedere con la creazione di " & GrigliaClienti.RowCount & " documenti (" & CodicePrimoDocumento.Text & ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

        ' The bar advances by one per saved document, so it reaches Maximum after the last
        ' customer.
        ProgressBarMenu.Maximum = GrigliaClienti.RowCount
        ProgressBarMenu.Value = 0

        ' There is no Catch: an exception leaves through Finally, which re-enables the form, and
        ' the logging below is then skipped.
        Me.Enabled = False
        Try

        ' Closing any open instance first means the run starts from a freshly shown form and not
        ' from a half-edited document.
        If VerificaFormAperto("F_Documenti") = True Then F_Documenti.Close()

        F_Documenti.WindowState = FormWindowState.Minimized
        F_Documenti.Show()
        F_Documenti.WindowState = FormWindowState.Minimized

        F_Documenti.CodiceDocumento.Text = CodicePrimoDocumento.Text

        ' Event handlers are called directly, with "" as sender and AcceptButton as the event
        ' argument.
        F_Documenti.NuovoDocumento_Click("", AcceptButton)

        Cursor = Cursors.WaitCursor

        For n = 0 To GrigliaClienti.RowCount - 1
            ' These fields are set again on every pass, after each NuovoDocumento_Click.
            F_Documenti.IvaInclusa.Checked = IvaInclusa.Checked()
            F_Documenti.DataDocumento.Text = DataPrimoDocumento.Text

            ' Column 0 of the customer grid holds the index passed to CaricaDatiAnagrafica. The
            ' payment overrides below run after this load.
            F_Documenti.IndiceAnagrafica.Text = GrigliaClienti.Item(0, n).FormattedValue
            F_Documenti.CaricaDatiAnagrafica("Indice")

            'NUOVO PAGAMENTO
            If NonUtilizzarePagamentoCliente.Checked Then
                ' If this box is checked and no CodicePagamento is chosen on this form, the
                ' document is saved with an empty payment.
                F_Documenti.CodicePagamento.Text = ""
                F_Documenti.Pagamento.Text = ""
            End If

            If CodicePagamento.Text <> "" Then
                F_Documenti.Pagamento.Text = Pagamento.Text
                F_Documenti.Pagamento_SelectedIndexChanged("", AcceptButton)
            End If

            ' Copies rows 0 to RowCount-2, skipping the trailing input row. For example, RowCount
            ' 4 copies rows 0, 1 and 2.
            For c = 0 To RigheCreazioneMultiplaDocumenti.RowCount - 2
                F_Documenti.Righe.Rows.Add()
                System.Windows.Forms.Application.DoEvents()

                ' After Rows.Add, index RowCount-2 is the row just added, because Righe also keeps
                ' a trailing input row. For example, a count of 1 becomes 2 and row 0 is written.
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(0).Value = RigheCreazioneMultiplaDocumenti.Item(0, c).Value 'Codice articolo
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(1).Value = RigheCreazioneMultiplaDocumenti.Item(1, c).Value
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(2).Value = RigheCreazioneMultiplaDocumenti.Item(2, c).Value 'Giacenza
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(3).Value = RigheCreazioneMultiplaDocumenti.Item(3, c).Value 'DescrizioneArticolo
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(4).Value = RigheCreazioneMultiplaDocumenti.Item(4, c).Value 'Quantità
                ' Source columns from 5 on shift by one in the target. Target column 5 is not
                ' written. The discount's displayed text is copied, not its raw value.
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(6).Value = RigheCreazioneMultiplaDocumenti.Item(5, c).FormattedValue 'Sconto
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(7).Value = RigheCreazioneMultiplaDocumenti.Item(6, c).Value 'Sconto1
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(8).Value = RigheCreazioneMultiplaDocumenti.Item(7, c).Value 'Sconto2
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(9).Value = RigheCreazioneMultiplaDocumenti.Item(8, c).Value 'Sconto3
                ' The serial number goes to the target column NumColSeriale + 10. Target column
                ' NumColSeriale itself receives the row total further down.
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(NumColSeriale + 10).Value = RigheCreazioneMultiplaDocumenti.Item(NumColSeriale, c).Value 'Serial number

                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(NumColArticolo).Value = RigheCreazioneMultiplaDocumenti.Item(NumColArticolo, c).Value 'Articolo
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(NumColScarica).Value = RigheCreazioneMultiplaDocumenti.Item(NumColScarica, c).Value 'Scarica
                ' Columns 23 to 26 of the target are fixed positions, filled from source columns
                ' given by the NumCol values and by column 16.
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(23).Value = RigheCreazioneMultiplaDocumenti.Item(NumColImponibile, c).Value 'Imponibile
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(24).Value = RigheCreazioneMultiplaDocumenti.Item(16, c).Value 'IVA
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(25).Value = RigheCreazioneMultiplaDocumenti.Item(NumColIvato, c).Value 'Importo Ivato
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(26).Value = RigheCreazioneMultiplaDocumenti.Item(NumColCodiceMagazzino, c).Value  'Codice Magazzino

                ' A customer discount replaces the row's Sconto, Sconto1 and Sconto2 unless the
                ' user opted out. Sconto3 in column 9 keeps the row value.
                If F_Documenti.ScontoTEXTAnagrafica <> "" And Not NonUtilizzareScontoCliente.Checked Then
                    F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(6).Value = F_Documenti.ScontoTEXTAnagrafica
                    F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(7).Value = F_Documenti.Sconto1Anagrafica
                    F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(8).Value = F_Documenti.Sconto2Anagrafica
                End If

                ' The row total, computed by F_Documenti from the cells just filled, is formatted
                ' to g_DecimaliValuta decimals.
                F_Documenti.Righe.Rows(F_Documenti.Righe.RowCount - 2).Cells(NumColSeriale).Value = FormatNumber(F_Documenti.TotaleRiga(F_Documenti.Righe.RowCount - 2), g_DecimaliValuta)
                System.Windows.Forms.Application.DoEvents()
            Next

            ' Totals are computed once, after every row is in place and before saving.
            F_Documenti.CalcolaTotali()

            ' Raising the flag only around the save suppresses the confirmation message for these
            ' saves. Finally lowers it again if the save throws.
            g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = True
            F_Documenti.SalvaDocumento_Click("", AcceptButton)
            g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            System.Windows.Forms.Application.DoEvents()

            ' This prepares a blank document for the next customer. After the last one, the blank
            ' document is left unsaved when the form closes.
            F_Documenti.NuovoDocumento_Click("", AcceptButton)
        Next

        ' Set before closing, so F_Documenti does not store its window size from this minimized
        ' run.
        F_Documenti.NonSalvareDimensioniFormInChiusura = True
        If VerificaFormAperto("F_Documenti") = True Then F_Documenti.Close()

        Finally
            g_NonVisualizzareMessaggioConfermaRegistrazioneDocumenti = False
            Enabled = True
            Cursor = Cursors.Default
        End Try

        If Not g_DisabilitaLogOperazioni Then

            Dim Utente As String = g_Utente
            Dim NomeComputer As String = My.Computer.Name
            ' Date.Now is converted to text using the current culture's format.
            Dim DataOra As String = Date.Now

            ScriviLog(Utente, NomeComputer, DataOra, "Creazione multipla documenti (Documenti creati: " & GrigliaClienti.RowCount & " - Tipo: " & CodicePrimoDocumento.Text & ")", False)
        End If

        ' The bar stays full until the first tick resets it.
        TimerProgressBarEsportazione.Start()

        MsgBox("Procedura conclusa!", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Runs once: it clears the bar, then stops the timer.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick

        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False

    End Sub

    ''' <summary>
    ''' The grid is resized first. Focus then goes to the warehouse-code cell of the first row when
    ''' warehouses are shown, or to column 0 of the input row otherwise.
    ''' </summary>
    Private Sub VisualizzaMagazziniInRighe_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaMagazziniInRighe.MouseUp

        DimensionaGrigliaRighe()

        If VisualizzaMagazziniInRighe.Checked Then
            RigheCreazioneMultiplaDocumenti.Focus()
            RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti(NumColCodiceMagazzino, 0)
            Exit Sub
        End If

        RigheCreazioneMultiplaDocumenti.Focus()
        RigheCreazioneMultiplaDocumenti.CurrentCell = RigheCreazioneMultiplaDocumenti.Item(0, RigheCreazioneMultiplaDocumenti.RowCount - 1)

    End Sub

End Class
