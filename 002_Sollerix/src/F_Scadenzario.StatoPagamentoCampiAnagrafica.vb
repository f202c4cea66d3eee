' Changes the state of the due-date rows ticked in the grid to open, settled or unpaid, and
' handles the filter controls around that grid. The three menu handlers pass a fixed state word to
' ModificaStatoScadenzeSelezionate. That method asks for confirmation and checks the selection,
' then for each ticked row reads the TabellaScadenze record through ConnessioneDB and builds an
' UPDATE for it; when settling it also inserts a row into TabellaPagamentiScadenza before the
' UPDATE runs. After the loop it logs once and calls AggiornaGriglia. The nine Campo*Anagrafiche
' combo boxes reject typed characters, show an overlay label while empty and unfocused, and call
' AggiornaGriglia when a value is picked or cleared with Back or Delete.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Partial Public Class F_Scadenzario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects StatoTMP to be exactly "Saldata", "Aperta" or "Insoluta", the words passed by the
    ''' menu handlers; each branch below compares against one of these literals. The reader and both
    ''' commands are declared once and reused for every ticked row.
    ''' </summary>
    Public Sub ModificaStatoScadenzeSelezionate(ByVal StatoTMP As String)

        Dim Comando_SelezioneScadenze As New OleDbCommand
        Dim Comando_AggiornaPagamentiScadenze As New OleDbCommand
        Dim Stringa_AggiornaPagamentiScadenze As String
        Dim Stringa_SelezioneScadenze As String
        Dim DataNotaAvere As String
        Dim IndiceDocumenAssociato As Long
        Dim Riga As Integer
        Dim TMPRs As OleDbDataReader
        Dim DataOdierna As Date
        Dim i As Integer

        ' The confirmation comes before the selection check, so the user is asked even when
        ' nothing is ticked; answering No leaves every record untouched.
        If MsgBox("Attenzione questa operazione modificherà lo stato delle scadenze selezionate in: '" & StatoTMP & "', continuare?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If

        ' SelezioneEffettuata acts as the guard: a False result stops here with an error box,
        ' before any database work.
        If SelezioneEffettuata() = False Then
            MsgBox("Attenzione selezionare le scadenze alle quali modificare lo stato!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        IndiceDocumenAssociato = 0
        DataNotaAvere = ""
        ' Only settling asks for a date, prefilled with today's short date; the answer is used
        ' solely as DataPagamento of the inserted payment row.
        If StatoTMP = "Saldata" Then
            DataOdierna = Now
            DataNotaAvere = InputBox("Indicare la data di saldo:", "Data saldo", FormatDateTime(DataOdierna.Date, DateFormat.ShortDate).ToString)
        End If

        ' When IsDateCris returns False, today's short date replaces the text, so DateValue in the
        ' settling branch gets a parseable string; for the open and unpaid states the date is not
        ' used afterwards.
        If IsDateCris(DataNotaAvere) = False Then
            DataOdierna = Now
            DataNotaAvere = FormatDateTime(DataOdierna.Date, DateFormat.ShortDate).ToString
        End If

        ' The grid's first visible row is stored in the shared g_PrimaRigaVisualizzata before any
        ' record changes and before AggiornaGriglia runs at the end.
        Me.Cursor = Cursors.WaitCursor
        g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex

        ' Scans every grid row: a True value in column 15 marks the row as ticked, and column 0
        ' holds the indice key of its TabellaScadenze record.
        For Riga = 0 To Griglia.RowCount - 1

            If Griglia.Rows(Riga).Cells(15).Value = True Then

                ' Val turns the cell into a number, so text that is not numeric becomes 0.
                Stringa_SelezioneScadenze = "Select * from TabellaScadenze where indice  = " & Val(Griglia.Rows(Riga).Cells(0).Value) & ""

                Comando_SelezioneScadenze.CommandText = Stringa_SelezioneScadenze
                Comando_SelezioneScadenze.Connection = ConnessioneDB

                ' The reader stays open while the branch below builds the statement and, for
                ' settling, runs the INSERT; the record's amounts and associated-document index
                ' are read from it.
                TMPRs = Comando_SelezioneScadenze.ExecuteReader
                If TMPRs.HasRows Then
                    TMPRs.Read()

                    ' Settling clears the residual and sets the paid total to the full amount from
                    ' Avere or Dare, whichever is not null. Str always writes a period as the
                    ' decimal separator and a leading space for positive numbers, so 150.5 becomes
                    ' " 150.5" whatever the regional settings, which keeps the SQL numeric literal
                    ' valid.
                    If StatoTMP = "Saldata" Then

                        Stringa_SelezioneScadenze = "UPDATE TabellaScadenze SET "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "ResiduoDaPagare = null, "

                        If IsDBNull(TMPRs!Avere) = False Then
                            Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "TotaleImportoPagato = " & Str(TMPRs!Avere) & ", "
                        End If
                        If IsDBNull(TMPRs!Dare) = False Then
                            Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "TotaleImportoPagato = " & Str(TMPRs!Dare) & ", "
                        End If

                        ' Each of the three state branches writes all three flags, so after any
                        ' state change exactly one of Aperta, Saldata and Insoluta is 1.
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Aperta = 0, "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Saldata = 1, "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Insoluta = 0 "
                        ' The WHERE clause targets the same record whose indice was read from
                        ' column 0.
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "WHERE indice = " & Val(Griglia.Rows(Riga).Cells(0).FormattedValue) & ""

                        ' Records the settlement as a payment row linked through
                        ' IndiceAssociatoScadenza. Example: for record 42 with 300 in column 11,
                        ' the VALUES list holds 42, the quoted date, 'Saldo scadenza', 300, the
                        ' two 0 flags, 'Manuale' and the record's EsigibilitaIva.
                        Stringa_AggiornaPagamentiScadenze = "INSERT INTO TabellaPagamentiScadenza (IndiceAssociatoScadenza, DataPagamento, DescrizionePagamento, ImportoPagamento, RecordTemporaneo, RecordDaCancellare, TipoRecord, EsigibilitaIva)"
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "VALUES ("

                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "" & Val(Griglia.Rows(Riga).Cells(0).Value) & ", "
                        ' DateValue parses the chosen date text, and the resulting Date is turned
                        ' back into text by concatenation before being quoted.
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "'" & DateValue(DataNotaAvere) & "', "
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "'Saldo scadenza', "
                        ' The payment amount comes from the displayed value of grid column 11
                        ' passed through ConvertiInNumero, not from the database record.
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "" & Str(ConvertiInNumero(Griglia.Rows(Riga).Cells(11).FormattedValue)) & ","
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "0,"
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "0,"
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "'Manuale', "
                        ' Appending "" turns a DBNull EsigibilitaIva into an empty string, and
                        ' doubling single quotes keeps the value inside the SQL string literal.
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & "'" & Replace(TMPRs!EsigibilitaIva & "", "'", "''") & "' "
                        Stringa_AggiornaPagamentiScadenze = Stringa_AggiornaPagamentiScadenze & ")"

                        Comando_AggiornaPagamentiScadenze.CommandText = Stringa_AggiornaPagamentiScadenze
                        Comando_AggiornaPagamentiScadenze.Connection = ConnessioneDB
                        ' The payment row is inserted before the status UPDATE for the same record
                        ' is executed.
                        Comando_AggiornaPagamentiScadenze.ExecuteNonQuery()
                        Comando_AggiornaPagamentiScadenze.Dispose()

                    End If
                    ' Reopening first calls CancellaMovimentiInPrimaNota for the record, then
                    ' recomputes the residual as the stored amount minus
                    ' TotaleImportoPagatoScadenza. Example: Avere 1000 with 400 already paid gives
                    ' ResiduoDaPagare 600 and TotaleImportoPagato 400.
                    If StatoTMP = "Aperta" Then
                        CancellaMovimentiInPrimaNota(Val(Griglia.Rows(Riga).Cells(0).Value), 0)
                        Stringa_SelezioneScadenze = "UPDATE TabellaScadenze SET "
                        If IsDBNull(TMPRs!Avere) = False Then
                            Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "ResiduoDaPagare = " & Str(TMPRs!Avere - TotaleImportoPagatoScadenza(Val(Griglia.Rows(Riga).Cells(0).Value))) & ", "
                        End If

                        If IsDBNull(TMPRs!Dare) = False Then
                            Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "ResiduoDaPagare = " & Str(TMPRs!Dare - TotaleImportoPagatoScadenza(Val(Griglia.Rows(Riga).Cells(0).Value))) & ", "
                        End If
                        ' TotaleImportoPagatoScadenza is called again here, as in the residual
                        ' expression, so every call comes after CancellaMovimentiInPrimaNota.
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "TotaleImportoPagato = " & Str(TotaleImportoPagatoScadenza(Val(Griglia.Rows(Riga).Cells(0).Value))) & ", "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Aperta = 1, "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Saldata = 0, "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Insoluta = 0 "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "WHERE indice = " & Val(Griglia.Rows(Riga).Cells(0).Value) & ""

                    End If

                    ' Marking a row unpaid uses the same residual computation as reopening, and
                    ' only the flags differ, with Insoluta set to 1. Example: Dare 500 with
                    ' nothing paid gives ResiduoDaPagare 500 and TotaleImportoPagato 0.
                    If StatoTMP = "Insoluta" Then
                        CancellaMovimentiInPrimaNota(Val(Griglia.Rows(Riga).Cells(0).Value), 0)
                        Stringa_SelezioneScadenze = "UPDATE TabellaScadenze SET "
                        If IsDBNull(TMPRs!Avere) = False Then
                            Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "ResiduoDaPagare = " & Str(TMPRs!Avere - TotaleImportoPagatoScadenza(Val(Griglia.Rows(Riga).Cells(0).Value))) & ", "
                        End If

                        If IsDBNull(TMPRs!Dare) = False Then
                            Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "ResiduoDaPagare = " & Str(TMPRs!Dare - TotaleImportoPagatoScadenza(Val(Griglia.Rows(Riga).Cells(0).Value))) & ", "
                        End If
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "TotaleImportoPagato = " & Str(TotaleImportoPagatoScadenza(Val(Griglia.Rows(Riga).Cells(0).Value))) & ", "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Aperta = 0, "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Saldata = 0, "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "Insoluta = 1 "
                        Stringa_SelezioneScadenze = Stringa_SelezioneScadenze & "WHERE indice = " & Val(Griglia.Rows(Riga).Cells(0).Value) & ""

                    End If

                    ' Runs for every found record whatever the state, while the reader is still
                    ' open and before this row's UPDATE is executed below.
                    AllineaSituazioneScadenzaInPrimaNota(TMPRs!Indice)

                    ' The associated document index is overwritten only when the record has one,
                    ' and it is then passed to AggiornaSituazioneProvvigioniMaturateAgente after
                    ' the update.
                    If IsDBNull(TMPRs!IndiceDocumentoAssociato) = False Then
                        IndiceDocumenAssociato = TMPRs!IndiceDocumentoAssociato
                    End If

                End If
                ' The reader is closed before the UPDATE runs through the same command object and
                ' connection.
                TMPRs.Close()

                ' Executes the UPDATE built by whichever state branch ran for this row.
                Comando_SelezioneScadenze.CommandText = Stringa_SelezioneScadenze
                Comando_SelezioneScadenze.Connection = ConnessioneDB
                Comando_SelezioneScadenze.ExecuteNonQuery()
                Comando_SelezioneScadenze.Dispose()

                ' Called once per ticked row, after that row's record has been updated.
                AggiornaSituazioneProvvigioniMaturateAgente(IndiceDocumenAssociato)

            End If
        Next


        ' Clears the Indice text box once every row has been processed.
        Indice.Text = ""


        ' A single log entry covers the whole batch, written unless g_DisabilitaLogOperazioni is
        ' set.
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica stato scadenze", False)
        End If

        ' AggiornaGriglia runs once after all updates, not once per row, and the wait cursor is
        ' restored only afterwards.
        AggiornaGriglia()

        Me.Cursor = Cursors.Default

        ' F_MsgBox is shown modally as the last step, after the cursor is back to normal.
        F_MsgBox.ShowDialog()

    End Sub


    ''' <summary>
    ''' Each of the three menu entries passes its literal state word, which must match the
    ''' comparisons in ModificaStatoScadenzeSelezionate exactly.
    ''' </summary>
    Private Sub ApertaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ApertaToolStripMenuItem.Click

        ModificaStatoScadenzeSelezionate("Aperta")

    End Sub

    Private Sub SaldataToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaldataToolStripMenuItem.Click

        ModificaStatoScadenzeSelezionate("Saldata")

    End Sub

    Private Sub InsolutaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsolutaToolStripMenuItem.Click

        ModificaStatoScadenzeSelezionate("Insoluta")

    End Sub

    ''' <summary>
    ''' Swaps the button's image and text colour on each enable change: when enabled it takes the
    ''' image of ImmagineCancellazioneMultipla1 with black text, and when disabled the image of
    ''' ImmagineCancellazioneMultipla0 with white text.
    ''' </summary>
    Private Sub CancellazioneMultipla_EnabledChanged(sender As Object, e As System.EventArgs) Handles CancellazioneMultipla.EnabledChanged

        If CancellazioneMultipla.Enabled = True Then
            CancellazioneMultipla.Image = ImmagineCancellazioneMultipla1.Image
            CancellazioneMultipla.ForeColor = Color.Black
        Else
            CancellazioneMultipla.Image = ImmagineCancellazioneMultipla0.Image
            CancellazioneMultipla.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Same enabled/disabled swap for the insert button, taking its images from ImmagineNuova1 and
    ''' ImmagineNuova0.
    ''' </summary>
    Private Sub InserisciScadenza_EnabledChanged(sender As Object, e As System.EventArgs) Handles InserisciScadenza.EnabledChanged

        If InserisciScadenza.Enabled = True Then
            InserisciScadenza.Image = ImmagineNuova1.Image
            InserisciScadenza.ForeColor = Color.Black
        Else
            InserisciScadenza.Image = ImmagineNuova0.Image
            InserisciScadenza.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Clears the date range and the month and year filter fields without calling AggiornaGriglia,
    ''' so refreshing is left to the other controls.
    ''' </summary>
    Private Sub ResetDalAl_Click(sender As System.Object, e As System.EventArgs) Handles ResetDalAl.Click

        Dal.Text = ""
        Al.Text = ""
        Mese.Text = ""
        Anno.Text = ""

    End Sub

    ''' <summary>
    ''' The payment-type filters refresh the grid on MouseUp rather than on CheckedChanged, so only
    ''' a mouse click triggers a refresh; a change to Checked made in code only recolours the boxes
    ''' through ColoraTipoPagamento.
    ''' </summary>
    Private Sub TuttiTipiPagamento_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TuttiTipiPagamento.MouseUp

        AggiornaGriglia()

    End Sub

    Private Sub PagamentoRiba_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PagamentoRiba.MouseUp

        AggiornaGriglia()

    End Sub

    Private Sub PagamentoBonifico_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PagamentoBonifico.MouseUp

        AggiornaGriglia()

    End Sub

    Private Sub PagamentoAltro_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PagamentoAltro.MouseUp

        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Highlights each checked payment-type box with the BackColor of the ColoreCheck control and
    ''' sets unchecked ones to black. On Error Resume Next lets a failing assignment be skipped so
    ''' the remaining boxes are still coloured, and On Error GoTo 0 turns that off before returning.
    ''' </summary>
    Public Sub ColoraTipoPagamento()

        On Error Resume Next

        If TuttiTipiPagamento.Checked = True Then
            TuttiTipiPagamento.ForeColor = ColoreCheck.BackColor
        Else
            TuttiTipiPagamento.ForeColor = Color.Black
        End If

        If PagamentoBonifico.Checked = True Then
            PagamentoBonifico.ForeColor = ColoreCheck.BackColor
        Else
            PagamentoBonifico.ForeColor = Color.Black
        End If

        If PagamentoAltro.Checked = True Then
            PagamentoAltro.ForeColor = ColoreCheck.BackColor
        Else
            PagamentoAltro.ForeColor = Color.Black
        End If

        If PagamentoRiba.Checked = True Then
            PagamentoRiba.ForeColor = ColoreCheck.BackColor
        Else
            PagamentoRiba.ForeColor = Color.Black

        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Every CheckedChanged recolours all four boxes, not only the sender, so the colours match the
    ''' current state of each one.
    ''' </summary>
    Private Sub TuttiTipiPagamento_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TuttiTipiPagamento.CheckedChanged

        ColoraTipoPagamento()

    End Sub

    Private Sub PagamentoRiba_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PagamentoRiba.CheckedChanged

        ColoraTipoPagamento()

    End Sub

    Private Sub PagamentoBonifico_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PagamentoBonifico.CheckedChanged

        ColoraTipoPagamento()

    End Sub

    Private Sub PagamentoAltro_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles PagamentoAltro.CheckedChanged

        ColoraTipoPagamento()

    End Sub

    ''' <summary>
    ''' Choosing a different entry in IndiceAnagrafica refreshes the grid at once.
    ''' </summary>
    Private Sub IndiceAnagrafica_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles IndiceAnagrafica.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' The label works as a placeholder over the combo box: clicking it hides the label and moves
    ''' focus into the field beneath.
    ''' </summary>
    Private Sub LabelCampo1Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo1Anagrafiche.Click

        LabelCampo1Anagrafiche.Visible = False
        Campo1Anagrafiche.Focus()

    End Sub

    ''' <summary>
    ''' On leaving the field, the placeholder label comes back only if nothing was chosen.
    ''' </summary>
    Private Sub Campo1Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo1Anagrafiche.LostFocus

        If Campo1Anagrafiche.Text = "" Then
            LabelCampo1Anagrafiche.Visible = True
        Else
            LabelCampo1Anagrafiche.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The label is shown only when the text is empty and the field lacks focus, so clearing the
    ''' field with Back or Delete while it has focus keeps the label hidden until LostFocus runs.
    ''' </summary>
    Private Sub Campo1Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo1Anagrafiche.TextChanged

        If Campo1Anagrafiche.Text = "" And Campo1Anagrafiche.Focused = False Then
            LabelCampo1Anagrafiche.Visible = True
        Else
            LabelCampo1Anagrafiche.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fields 2 to 9 repeat the same click, LostFocus and TextChanged placeholder behaviour, each
    ''' with its own label.
    ''' </summary>
    Private Sub LabelCampo2Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo2Anagrafiche.Click

        LabelCampo2Anagrafiche.Visible = False
        Campo2Anagrafiche.Focus()

    End Sub

    Private Sub Campo2Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo2Anagrafiche.LostFocus

        If Campo2Anagrafiche.Text = "" Then
            LabelCampo2Anagrafiche.Visible = True
        Else
            LabelCampo2Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo2Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo2Anagrafiche.TextChanged

        If Campo2Anagrafiche.Text = "" And Campo2Anagrafiche.Focused = False Then
            LabelCampo2Anagrafiche.Visible = True
        Else
            LabelCampo2Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo3Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo3Anagrafiche.Click

        LabelCampo3Anagrafiche.Visible = False
        Campo3Anagrafiche.Focus()

    End Sub

    Private Sub Campo3Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo3Anagrafiche.LostFocus

        If Campo3Anagrafiche.Text = "" Then
            LabelCampo3Anagrafiche.Visible = True
        Else
            LabelCampo3Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo3Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo3Anagrafiche.TextChanged

        If Campo3Anagrafiche.Text = "" And Campo3Anagrafiche.Focused = False Then
            LabelCampo3Anagrafiche.Visible = True
        Else
            LabelCampo3Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo4Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo4Anagrafiche.Click

        LabelCampo4Anagrafiche.Visible = False
        Campo4Anagrafiche.Focus()

    End Sub

    Private Sub Campo4Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo4Anagrafiche.LostFocus

        If Campo4Anagrafiche.Text = "" Then
            LabelCampo4Anagrafiche.Visible = True
        Else
            LabelCampo4Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo4Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo4Anagrafiche.TextChanged

        If Campo4Anagrafiche.Text = "" And Campo4Anagrafiche.Focused = False Then
            LabelCampo4Anagrafiche.Visible = True
        Else
            LabelCampo4Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo5Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo5Anagrafiche.Click

        LabelCampo5Anagrafiche.Visible = False
        Campo5Anagrafiche.Focus()

    End Sub


    Private Sub Campo5Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo5Anagrafiche.LostFocus

        If Campo5Anagrafiche.Text = "" Then
            LabelCampo5Anagrafiche.Visible = True
        Else
            LabelCampo5Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo5Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo5Anagrafiche.TextChanged

        If Campo5Anagrafiche.Text = "" And Campo5Anagrafiche.Focused = False Then
            LabelCampo5Anagrafiche.Visible = True
        Else
            LabelCampo5Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo6Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo6Anagrafiche.Click

        LabelCampo6Anagrafiche.Visible = False
        Campo6Anagrafiche.Focus()

    End Sub

    Private Sub Campo6Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo6Anagrafiche.LostFocus

        If Campo6Anagrafiche.Text = "" Then
            LabelCampo6Anagrafiche.Visible = True
        Else
            LabelCampo6Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo6Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo6Anagrafiche.TextChanged

        If Campo6Anagrafiche.Text = "" And Campo6Anagrafiche.Focused = False Then
            LabelCampo6Anagrafiche.Visible = True
        Else
            LabelCampo6Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo7Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo7Anagrafiche.Click

        LabelCampo7Anagrafiche.Visible = False
        Campo7Anagrafiche.Focus()

    End Sub

    Private Sub Campo7Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo7Anagrafiche.LostFocus

        If Campo7Anagrafiche.Text = "" Then
            LabelCampo7Anagrafiche.Visible = True
        Else
            LabelCampo7Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo7Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo7Anagrafiche.TextChanged

        If Campo7Anagrafiche.Text = "" And Campo7Anagrafiche.Focused = False Then
            LabelCampo7Anagrafiche.Visible = True
        Else
            LabelCampo7Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo8Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo8Anagrafiche.Click

        LabelCampo8Anagrafiche.Visible = False
        Campo8Anagrafiche.Focus()

    End Sub

    Private Sub Campo8Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo8Anagrafiche.LostFocus

        If Campo8Anagrafiche.Text = "" Then
            LabelCampo8Anagrafiche.Visible = True
        Else
            LabelCampo8Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo8Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo8Anagrafiche.TextChanged

        If Campo8Anagrafiche.Text = "" And Campo8Anagrafiche.Focused = False Then
            LabelCampo8Anagrafiche.Visible = True
        Else
            LabelCampo8Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub LabelCampo9Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo9Anagrafiche.Click

        LabelCampo9Anagrafiche.Visible = False

        Campo9Anagrafiche.Focus()

    End Sub

    Private Sub Campo9Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo9Anagrafiche.LostFocus

        If Campo9Anagrafiche.Text = "" Then
            LabelCampo9Anagrafiche.Visible = True
        Else
            LabelCampo9Anagrafiche.Visible = False
        End If

    End Sub

    Private Sub Campo9Anagrafiche_TextChanged(sender As Object, e As System.EventArgs) Handles Campo9Anagrafiche.TextChanged

        If Campo9Anagrafiche.Text = "" And Campo9Anagrafiche.Focused = False Then
            LabelCampo9Anagrafiche.Visible = True
        Else
            LabelCampo9Anagrafiche.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Picking a value in any of the nine fields refreshes the grid immediately.
    ''' </summary>
    Private Sub Campo1Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo1Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo2Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo2Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo3Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo3Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo4Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo4Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo5Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo5Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo6Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo6Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo7Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo7Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo8Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo8Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo9Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo9Anagrafiche.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Back or Delete empties the field and refreshes the grid, and every other key is marked
    ''' handled. Setting Text to "" also raises TextChanged, which decides whether the placeholder
    ''' label shows.
    ''' </summary>
    Private Sub Campo1Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo1Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo1Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Marking every KeyPress as handled stops typed characters from reaching the field, so the
    ''' user can only pick from the list or clear it.
    ''' </summary>
    Private Sub Campo1Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Field 2 uses the same Back/Delete clearing, and its KeyPress handler below blocks typing.
    ''' </summary>
    Private Sub Campo2Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo2Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo2Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo2Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    Private Sub Campo3Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo3Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo3Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo3Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    Private Sub Campo4Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo4Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo4Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo4Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    Private Sub Campo5Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo5Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo5Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo5Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo5Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    Private Sub Campo6Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo6Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo6Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo6Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo6Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    Private Sub Campo7Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo7Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo7Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo7Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo7Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    Private Sub Campo8Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo8Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo8Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo8Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo8Anagrafiche.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Field 9 follows the same pattern: together, its KeyDown and KeyPress handlers leave the user
    ''' only list selection and Back/Delete clearing.
    ''' </summary>
    Private Sub Campo9Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo9Anagrafiche.KeyDown

        If (e.KeyCode = Keys.Back) Or (e.KeyCode = Keys.Delete) Then
            Campo9Anagrafiche.Text = ""
            AggiornaGriglia()
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Handling every KeyPress here matches the other eight fields.
    ''' </summary>
    Private Sub Campo9Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo9Anagrafiche.KeyPress

        e.Handled = True

    End Sub


End Class
