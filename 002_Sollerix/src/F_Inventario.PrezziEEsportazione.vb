' Runs the inventory form's bulk actions and its filter and export controls, always working on the
' rows currently loaded in Griglia. The bulk actions are setting effective quantities to zero and
' rewriting article purchase prices from the grid. Each bulk action follows the same sequence:
' confirm, lock the form with BloccaSblocca("Blocca"), loop over the rows while updating Label7
' and ProgressBar1, then unlock and refresh. When g_ArchivioinCloud is set, price updates are
' gathered into one batched command and bracketed by Semaforo("Rosso")/Semaforo("Verde");
' otherwise each row is written at once. Filter controls call AggiornaGriglia, and export writes
' the visible grid columns to a delimited text file.
Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After confirmation, calls InserisciQtaEffettiva for every row in the grid, then enables
    ''' RiallineaMagazzino and reloads the grid. Only rows currently shown are touched, so active
    ''' filters narrow the effect. The closing message tells the user that the quantity realignment
    ''' still has to be run.
    ''' </summary>
    Private Sub ImpostaQtaAZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostaQtaAZero.Click

        Dim ContaLoop As Integer

        ' An empty grid returns before any dialog is shown or the form is locked.
        If Griglia.RowCount = 0 Then
            Exit Sub
        End If

        If MsgBox("Impostare tutte le quantità effettive degli articoli visualizzati a zero?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Maximum equals the row count and the bar advances once per row, so it ends exactly at
        ' Maximum; 40 rows give 40 steps.
        ProgressBar1.Maximum = Griglia.RowCount
        ProgressBar1.Value = 0

        Me.Cursor = Cursors.WaitCursor

        ' Every "Blocca" is matched by a "Sblocca" below, so any new early exit after this point
        ' must unlock the form as well.
        BloccaSblocca("Blocca", "")

        ' The counter starts at 1 before the first row is processed.
        Label7.Text = "Aggiornamento quantità effettive in corso ... (1 / " & Griglia.RowCount & ")"
        Label7.Visible = True
        Label7.Refresh()

        For ContaLoop = 0 To Griglia.RowCount - 1
            ' IndiceSelezione holds the current row's first-cell text while InserisciQtaEffettiva
            ' runs for that row.
            IndiceSelezione.Text = Griglia.Rows(ContaLoop).Cells(0).FormattedValue
            ' Val followed by CLng turns "125" into 125, and turns text that does not start with a
            ' number into 0.
            InserisciQtaEffettiva(CLng(Val(Griglia.Rows(ContaLoop).Cells(0).Value)), "")
            ' ContaLoop is zero-based, so adding 1 shows "(3 / N)" while the third row is
            ' processed.
            Label7.Text = "Aggiornamento quantità effettive in corso ... (" & ContaLoop + 1 & " / " & Griglia.RowCount & ")"
            Label7.Refresh()
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
        Next

        Label7.Visible = False
        Label7.Refresh()

        ProgressBar1.Value = 0

        Me.Cursor = Cursors.Default

        BloccaSblocca("Sblocca", "")

        ' Enabling the button raises RiallineaMagazzino_EnabledChanged, which switches it to the
        ' active icon and black text. RiallineaPrezzi_Click disables it again.
        RiallineaMagazzino.Enabled = True

        ' Reloads the grid so it reflects the quantities just written.
        AggiornaGriglia()

        MsgBox("Procedura terminata, per completare l'operazione di azzeramento giacenze procedere con il riallineamento quantità.", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' The three search-mode controls each re-run AggiornaGriglia on mouse release.
    ''' </summary>
    Private Sub CercaInQualunqueParte_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp

        AggiornaGriglia()

    End Sub

    Private Sub CercaIniziali_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp

        AggiornaGriglia()

    End Sub

    Private Sub CercaEsatta_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaEsatta.MouseUp

        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Empties the three filter boxes and reloads the grid. Because the boxes are not focused,
    ''' their TextChanged handlers show the placeholder labels again.
    ''' </summary>
    Private Sub PulisciCampiSpese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PulisciCampiSpese.Click

        Codice.Text = ""
        CodiceAggiuntivo.Text = ""
        Descrizione.Text = ""

        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Returns True unless another inventory of the same CodiceMagazzino has a reference date on or
    ''' after the one in the form; in that case it shows a message and returns False. For example,
    ''' if the form's date is earlier than another record of that warehouse, the result is False.
    ''' </summary>
    Function ControllaCorrettezzaDataRiferimento() As Boolean

        Dim Comm As New OleDb.OleDbCommand, Risultato As OleDb.OleDbDataReader

        ControllaCorrettezzaDataRiferimento = True

        ' Indice is inserted as text through Val, so an empty Indice becomes 0. OleDb binds "?"
        ' placeholders by position, so the date parameter must be added before the warehouse code.
        g_Comando = " select Indice from TabellaInventario where indice <> " & Val(Indice.Text) & " and DataRiferimentoInventario >= ? and CodiceMagazzino = ? "

        ' In cloud mode the query text is passed through TraduciQueryPerSQL. The parameters are
        ' attached afterwards in both modes.
        If g_ArchivioinCloud Then
            g_Comando = TraduciQueryPerSQL(g_Comando)
        End If

        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        ' DateValue raises an error on text that is not a date, so a valid date must already be in
        ' DataRiferimentoInventario. UltimoInventarioFatto checks this first with IsDateCris.
        Comm.Parameters.Add("@DataRiferimento", OleDb.OleDbType.Date).Value = DateValue(DataRiferimentoInventario.Text)
        Comm.Parameters.Add("@CodiceMagazzino", OleDb.OleDbType.VarWChar).Value = CodiceMagazzino.Text

        ' Only the existence of a matching row matters; no row is read.
        Risultato = Comm.ExecuteReader

        If Risultato.HasRows Then
            ControllaCorrettezzaDataRiferimento = False
            MsgBox("Attenzione, esiste uno o più inventari con la data di riferimento maggiore o uguale, impossibile creare!", MsgBoxStyle.Critical)
        End If

        ' The reader is closed before returning, because an OleDb connection allows only one open
        ' reader at a time.
        Risultato.Close()

    End Function

    ''' <summary>
    ''' Returns False only when the form's date differs from the most recent reference date stored
    ''' for the selected warehouse. It returns True for an invalid date in the box, for a warehouse
    ''' with no inventories, or for an exact match.
    ''' </summary>
    Function UltimoInventarioFatto() As Boolean

        Dim Comm As OleDb.OleDbCommand, Risultato As OleDb.OleDbDataReader

        UltimoInventarioFatto = True

        ' Text that is not a valid date exits early and leaves the result True.
        If Not IsDateCris(DataRiferimentoInventario.Text) Then Exit Function

        Comm = New OleDb.OleDbCommand

        ' Descending order puts the latest reference date first, so a single Read is enough.
        g_Comando = " select DataRiferimentoInventario from TabellaInventario where CodiceMagazzino = ? ORDER BY DataRiferimentoInventario DESC"
        Comm.CommandText = g_Comando
        Comm.Connection = ConnessioneDB
        Comm.Parameters.Add("@CodiceMagazzino", OleDb.OleDbType.VarWChar).Value = CodiceMagazzino.Text

        Risultato = Comm.ExecuteReader

        If Risultato.HasRows Then
            Risultato.Read()
            ' DateValue on both sides compares the dates only, so time parts stored with the value
            ' do not affect the result.
            If Not DateValue(DataRiferimentoInventario.Text) = DateValue(Risultato!DataRiferimentoInventario) Then UltimoInventarioFatto = False
        End If

        Risultato.Close()

    End Function

    ''' <summary>
    ''' Writes each grid row's column 4 value into the PrezzoAcquisto of the article whose Codice
    ''' matches column 1. PrezzoAcquistoIvaInclusa is computed inside the database from that
    ''' article's own ValoreIva. A zero price sets both columns to Null.
    ''' </summary>
    Private Sub RiallineaPrezzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiallineaPrezzi.Click

        Dim Comm As New OleDb.OleDbCommand, Comm3 As New OleDb.OleDbCommand, NumRes As Integer
        Dim NuovoPrezzoAcquisto As Double, Totale As String

        ' DefaultButton2 makes "No" the default answer, so pressing Enter cancels.
        If MsgBox("Attenzione, prima di procedere con l'operazione è necessario terminare le eventuali sessioni di lavoro avviate in altri pc che accedono allo stesso database!" & vbCr & "Continuare?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub

        ' The filters are emptied and the grid reloaded before the loop, because only rows present
        ' in Griglia are updated.
        Codice.Text = ""
        CodiceAggiuntivo.Text = ""
        Descrizione.Text = ""

        AggiornaGriglia()

        ' The second warning is skipped when
        ' g_NonVisualizzareMessaggioConfermaRiallineamentoInventario is set.
        If Not g_NonVisualizzareMessaggioConfermaRiallineamentoInventario Then
            If (MsgBox("ATTENZIONE, OPERAZIONE IRREVERSIBILE!" & vbCr & "Riallineare i prezzi di acquisto in base a quelli visualizzati?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No) Then Exit Sub
        End If

        ProgressBar1.Maximum = Griglia.RowCount
        ProgressBar1.Value = 0

        Me.Cursor = Cursors.WaitCursor

        BloccaSblocca("Blocca", "")

        Label7.Text = "Riallineamento prezzi articoli in corso ... (1 / " & Griglia.RowCount & ")"
        Label7.Visible = True
        Label7.Refresh()

        ' Semaforo("Rosso") here is matched by Semaforo("Verde") after the batch, and also in the
        ' error handler, so the two stay paired on both paths.
        If g_ArchivioinCloud Then Semaforo("Rosso")

        ' In cloud mode Totale collects one UPDATE per row, each ending in "; ". The whole batch
        ' is sent as a single command after the loop.
        Totale = ""

        For NumRes = 0 To Griglia.RowCount - 1

            ' Column 4's displayed text is converted with ConvertiInNumeroPerDB, so the price
            ' written is the one the user sees.
            NuovoPrezzoAcquisto = ConvertiInNumeroPerDB(Griglia.Rows(NumRes).Cells(4).FormattedValue)

            If g_ArchivioinCloud Then

                Totale = Totale & "UPDATE TabellaArticoli SET "
                ' A zero price clears both price columns to Null instead of storing 0.
                If NuovoPrezzoAcquisto = 0 Then
                    Totale = Totale & "PrezzoAcquisto = Null, "
                    Totale = Totale & "PrezzoAcquistoIvaInclusa = Null "
                Else
                    ' Str always uses a period as the decimal separator, so the SQL text does not
                    ' depend on regional settings. A price of 10 with ValoreIva 22 stores 10 * (1
                    ' + 22 / 100) = 12.2 as the VAT-inclusive price.
                    Totale = Totale & "PrezzoAcquisto = " & Str(NuovoPrezzoAcquisto) & ", "
                    Totale = Totale & "PrezzoAcquistoIvaInclusa = " & Str(NuovoPrezzoAcquisto) & " * (1 + ValoreIva / 100) "
                End If
                ' The article code is taken from column 1's displayed text through
                ' ConvertiInStringa and placed inside quotes.
                Totale = Totale & "WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(NumRes).Cells(1).FormattedValue) & "'; "

            Else

                g_Comando = "UPDATE TabellaArticoli SET "
                If NuovoPrezzoAcquisto = 0 Then
                    g_Comando = g_Comando & "PrezzoAcquisto = Null, "
                    g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = Null "
                Else
                    g_Comando = g_Comando & "PrezzoAcquisto = " & Str(NuovoPrezzoAcquisto) & ", "
                    g_Comando = g_Comando & "PrezzoAcquistoIvaInclusa = " & Str(NuovoPrezzoAcquisto) & " * (1 + ValoreIva / 100) "
                End If
                ' The local path runs each UPDATE immediately. It then calls
                ' AggiornaPrezzoArticolo with column 1's raw value and the new price, a call the
                ' cloud path does not make.
                g_Comando = g_Comando & "WHERE Codice = '" & ConvertiInStringa(Griglia.Rows(NumRes).Cells(1).FormattedValue) & "' "
                Comm.CommandText = g_Comando
                Comm.Connection = ConnessioneDB
                Comm.ExecuteNonQuery()
                Comm.Dispose()

                AggiornaPrezzoArticolo(Griglia.Rows(NumRes).Cells(1).Value, NuovoPrezzoAcquisto)

            End If

            Label7.Text = "Riallineamento prezzi articoli in corso ... (" & NumRes + 1 & " / " & Griglia.RowCount & ")"
            Label7.Refresh()
            ProgressBar1.Value = ProgressBar1.Value + 1
            ProgressBar1.Refresh()
        Next

        Label7.Visible = False
        Label7.Refresh()

        ProgressBar1.Value = 0

        ' The batch runs only in cloud mode and only if at least one statement was collected. It
        ' is passed through TraduciQueryPerSQL first.
        If g_ArchivioinCloud And Not Totale = "" Then

            Totale = TraduciQueryPerSQL(Totale)

            Comm3.CommandText = Totale
            Comm3.Connection = ConnessioneDB
            ' On failure the traffic light, the cursor and the form lock are restored before the
            ' error is rethrown to the caller. Label7 and the progress bar have already been reset
            ' at this point.
            Try
                Comm3.ExecuteNonQuery()
            Catch
                Semaforo("Verde")
                Me.Cursor = Cursors.Default
                BloccaSblocca("Sblocca", "")
                Throw
            End Try
            Comm3.Dispose()

        End If

        If g_ArchivioinCloud Then Semaforo("Verde")

        ' The log entry records the inventory number and date shown on the form, unless
        ' g_DisabilitaLogOperazioni is set.
        If Not g_DisabilitaLogOperazioni Then
            ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Eseguito riallineamento prezzi inventario (n° " & NumeroInventario.Text & " del " & DataInventario.Text & ")", False)
        End If

        Me.Cursor = Cursors.Default

        ' Disabling the button raises its EnabledChanged handler, which shows the inactive icon
        ' and white text.
        RiallineaMagazzino.Enabled = False

        ' This unlock passes "RiallineamentoPrezzi" as its second argument, while the other
        ' BloccaSblocca calls in this file pass "".
        BloccaSblocca("Sblocca", "RiallineamentoPrezzi")

        Griglia.ClearSelection()

        ' F_MsgBox is shown non-modally, so this handler returns right away.
        F_MsgBox.Show()

    End Sub

    ''' <summary>
    ''' Magazzino and CodiceMagazzino are parallel lists, and a selection in one copies the item at
    ''' the same index into the other. Both lists must therefore keep the same order, and the
    ''' selected index must exist in the other list.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Magazzino.SelectedIndexChanged

        CodiceMagazzino.Text = CodiceMagazzino.Items(Magazzino.SelectedIndex)

    End Sub

    Private Sub CodiceMagazzino_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceMagazzino.SelectedIndexChanged

        Magazzino.Text = Magazzino.Items(CodiceMagazzino.SelectedIndex)

    End Sub

    ''' <summary>
    ''' The text is normalised with ConvertiInData and cleared if it is still not a date. Column
    ''' 10's header then shows the date, for example "Q.tà al " followed by the date, or "Q.tà al
    ''' ..." when the box is empty.
    ''' </summary>
    Private Sub DataRiferimentoInventario_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimentoInventario.LostFocus

        DataRiferimentoInventario.Text = ConvertiInData(DataRiferimentoInventario.Text)
        If Not IsDateCris(DataRiferimentoInventario.Text) Then DataRiferimentoInventario.Text = ""
        If IsDateCris(DataRiferimentoInventario.Text) Then
            Griglia.Columns(10).HeaderText = "Q.tà al " & DataRiferimentoInventario.Text
        Else
            Griglia.Columns(10).HeaderText = "Q.tà al ..."
        End If

    End Sub

    ''' <summary>
    ''' Any change marks the form as modified, including the rewrite done by the LostFocus handler
    ''' above.
    ''' </summary>
    Private Sub DataRiferimentoInventario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataRiferimentoInventario.TextChanged

        Modificato = True

    End Sub

    ''' <summary>
    ''' Each EnabledChanged handler below swaps between an image pair. The "1" image with black text
    ''' is used when the button is enabled, and the "0" image with white text when it is disabled.
    ''' </summary>
    Private Sub CancellaInventario_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaInventario.EnabledChanged

        If CancellaInventario.Enabled Then
            CancellaInventario.Image = ImmagineCancella1.Image
            CancellaInventario.ForeColor = Color.Black
        Else
            CancellaInventario.Image = ImmagineCancella0.Image
            CancellaInventario.ForeColor = Color.White
        End If

    End Sub

    Private Sub StampaInventario_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaInventario.EnabledChanged

        If StampaInventario.Enabled Then
            StampaInventario.Image = ImmagineStampa1.Image
            StampaInventario.ForeColor = Color.Black
        Else
            StampaInventario.Image = ImmagineStampa0.Image
            StampaInventario.ForeColor = Color.White
        End If

    End Sub

    Private Sub RiallineaMagazzino_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiallineaMagazzino.EnabledChanged

        If RiallineaMagazzino.Enabled Then
            RiallineaMagazzino.Image = ImmagineRiallineaMagazzino1.Image
            RiallineaMagazzino.ForeColor = Color.Black
        Else
            RiallineaMagazzino.Image = ImmagineRiallineaMagazzino0.Image
            RiallineaMagazzino.ForeColor = Color.White
        End If

    End Sub

    Private Sub RiallineaPrezzi_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiallineaPrezzi.EnabledChanged

        If RiallineaPrezzi.Enabled Then
            RiallineaPrezzi.Image = ImmagineRiallineaPrezzi1.Image
            RiallineaPrezzi.ForeColor = Color.Black
        Else
            RiallineaPrezzi.Image = ImmagineRiallineaPrezzi0.Image
            RiallineaPrezzi.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Each filter box has an overlay label shown only while the box is empty and unfocused.
    ''' Clicking the label hides it and moves focus into the box.
    ''' </summary>
    Private Sub LabelAnnotazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAnnotazioni.Click

        LabelAnnotazioni.Visible = False
        Annotazioni.Focus()

    End Sub

    Private Sub Annotazioni_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annotazioni.GotFocus

        LabelAnnotazioni.Visible = False
        ' Selecting all existing text lets typing replace it at once.
        If Not Annotazioni.Text = "" Then Annotazioni.SelectAll()

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is attached to Annotazioni.LostFocus.
    ''' </summary>
    Private Sub DescrizioneArticolo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annotazioni.LostFocus

        If Annotazioni.Text = "" Then
            LabelAnnotazioni.Visible = True
        Else
            LabelAnnotazioni.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Editing the notes also enables SalvaInventario, which editing the reference date does not
    ''' do.
    ''' </summary>
    Private Sub Annotazioni_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annotazioni.TextChanged

        Modificato = True
        SalvaInventario.Enabled = True

        ' The Focused check keeps the label hidden while the user is clearing the box. A clear
        ' made by code while the box is unfocused shows the label again.
        If Annotazioni.Text = "" And Not Annotazioni.Focused Then
            LabelAnnotazioni.Visible = True
        Else
            LabelAnnotazioni.Visible = False
        End If

    End Sub

    Private Sub LabelCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodice.Click

        LabelCodice.Visible = False
        Codice.Focus()

    End Sub

    Private Sub Codice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codice.GotFocus

        LabelCodice.Visible = False
        If Not Codice.Text = "" Then Codice.SelectAll()

    End Sub

    Private Sub Codice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codice.LostFocus

        If Codice.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If

    End Sub

    Private Sub Codice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codice.TextChanged

        ' The same empty-and-unfocused rule is used for the Codice, CodiceAggiuntivo and
        ' Descrizione overlays.
        If Codice.Text = "" And Not Codice.Focused Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If

    End Sub

    Private Sub LabelCodiceAggiuntivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceAggiuntivo.Click

        LabelCodiceAggiuntivo.Visible = False
        CodiceAggiuntivo.Focus()

    End Sub

    Private Sub CodiceAggiuntivo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAggiuntivo.GotFocus

        LabelCodiceAggiuntivo.Visible = False
        If Not CodiceAggiuntivo.Text = "" Then CodiceAggiuntivo.SelectAll()

    End Sub

    Private Sub CodiceAggiuntivo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAggiuntivo.LostFocus

        If CodiceAggiuntivo.Text = "" Then
            LabelCodiceAggiuntivo.Visible = True
        Else
            LabelCodiceAggiuntivo.Visible = False
        End If

    End Sub

    Private Sub CodiceAggiuntivo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAggiuntivo.TextChanged

        If CodiceAggiuntivo.Text = "" And Not CodiceAggiuntivo.Focused Then
            LabelCodiceAggiuntivo.Visible = True
        Else
            LabelCodiceAggiuntivo.Visible = False
        End If

    End Sub

    Private Sub LabelDescrizione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDescrizione.Click

        LabelDescrizione.Visible = False
        Descrizione.Focus()

    End Sub

    Private Sub Descrizione_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Descrizione.GotFocus

        LabelDescrizione.Visible = False
        If Not Descrizione.Text = "" Then Descrizione.SelectAll()

    End Sub

    Private Sub Descrizione_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Descrizione.LostFocus

        If Descrizione.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If

    End Sub

    Private Sub Descrizione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Descrizione.TextChanged

        If Descrizione.Text = "" And Not Descrizione.Focused Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Writes one tab-separated line per grid row to a file the user chooses, using only visible
    ''' columns whose formatted type is not Image. Booleans become "1"/"0", and other cells are
    ''' trimmed and passed through PulisciStringaPerEsportazioniInTXT. This path requires g_Attivato
    ''' and writes a log entry.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click

        ' Error 57 closes the writer, reports "File in uso!" and exits. Any other error shows the
        ' "con errori" message once, sets r, and Resume Next continues with the following
        ' statement. The flag r then suppresses the final success message.
        On Error GoTo Errore

        Dim r As Boolean, NomeFile As String, Cella As String, NumRiga As Integer, NumColonna As Integer, Stringa As String = "", Stringa2 As String = ""

        If Not g_Attivato Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            ' F_Licenza is closed first so that ShowDialog opens it fresh as a modal window.
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Chr(9) is the tab character, so this export is always tab-separated.
        Stringa2 = Chr(9)

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' CreateText overwrites an existing file with the same name.
        Dim Stream_Writer = System.IO.File.CreateText(NomeFile)

        For NumRiga = 0 To Griglia.RowCount - 1

            Stringa = ""
            Cella = ""

            For NumColonna = 0 To Griglia.ColumnCount - 1

                ' Hidden columns and image columns are left out, so the exported columns match
                ' what the grid shows as text.
                If Griglia.Columns(NumColonna).Visible And Not Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValueType.Name = "Image" Then

                    If Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValueType.Name = "Boolean" Then
                        ' A checked cell's formatted value compares equal to "True" and is written
                        ' as 1; anything else is written as 0.
                        If Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValue = "True" Then
                            Cella = "1"
                        Else
                            Cella = "0"
                        End If
                    Else
                        Cella = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValue))
                    End If

                    ' Only cells after the first one are preceded by the delimiter. Visible values
                    ' "A01", True and "Vite" become A01, tab, 1, tab, Vite.
                    If Stringa = "" Then
                        Stringa = Cella
                    Else
                        Stringa = Stringa & Stringa2 & Cella
                    End If

                End If

            Next

            Stream_Writer.WriteLine(Stringa)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint and the window respond during long exports.
            Application.DoEvents()

        Next

        Stream_Writer.Close()

        If Not g_DisabilitaLogOperazioni Then
            ScriviLog(g_Utente, My.Computer.Name, System.DateTime.Now, "Esportato elenco documenti", False)
        End If

        Me.Cursor = Cursors.Default

        If Not r Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        ' The timer later clears ProgressBarMenu, so the full bar stays visible briefly after
        ' completion.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0

        Exit Sub

Errore:

        If Err.Number = 57 Then
            If Stream_Writer IsNot Nothing Then Stream_Writer.Close()
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not r Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If

        r = True

        Resume Next

    End Sub

    ''' <summary>
    ''' Same row and column rules as the menu export, but the delimiter comes from the two options
    ''' and there is no activation check or log entry. If neither option is checked, the delimiter
    ''' stays empty.
    ''' </summary>
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click

        On Error GoTo Errore

        Dim r As Boolean, NomeFile As String, Cella As String, NumRiga As Integer, NumColonna As Integer, Stringa As String = "", Stringa2 As String = ""

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If DelimitatorePuntoeVirgola.Checked Then Stringa2 = ";"
        ' This test comes after the semicolon test, so tab takes precedence if both options are
        ' checked.
        If DelimitatoreTab.Checked Then Stringa2 = Chr(9)

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim Stream_Writer = System.IO.File.CreateText(NomeFile)

        For NumRiga = 0 To Griglia.RowCount - 1

            Stringa = ""
            Cella = ""

            For NumColonna = 0 To Griglia.ColumnCount - 1

                If Griglia.Columns(NumColonna).Visible And Not Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValueType.Name = "Image" Then

                    If Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValue = "True" Then
                            Cella = "1"
                        Else
                            Cella = "0"
                        End If
                    Else
                        Cella = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(NumRiga).Cells(NumColonna).FormattedValue))
                    End If

                    If Stringa = "" Then
                        Stringa = Cella
                    Else
                        Stringa = Stringa & Stringa2 & Cella
                    End If

                End If

            Next

            Stream_Writer.WriteLine(Stringa)
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            Application.DoEvents()

        Next

        Stream_Writer.Close()

        Me.Cursor = Cursors.Default

        If Not r Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        TimerProgressBarEsportazione.Start()

        On Error GoTo 0

        Exit Sub

Errore:

        If Err.Number = 57 Then
            If Stream_Writer IsNot Nothing Then Stream_Writer.Close()
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not r Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If

        r = True

        Resume Next

    End Sub

    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click

        ' Errors raised while opening the information window are ignored. g_TestoInformazioni must
        ' be set before ShowDialog so the window can read it.
        On Error Resume Next

        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"

        F_Informazioni.ShowDialog()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Runs as a one-shot timer: it resets the bar once and then stops itself.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick

        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False

    End Sub

    Private Sub CercaIniziali_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CercaIniziali.CheckedChanged

    End Sub

    ''' <summary>
    ''' StampaSoloQtaMaggioriDiZero and g_ReportStampa are set before F_AnteprimaDiStampa is shown.
    ''' This entry sets the flag to False, and the next one sets it to True.
    ''' </summary>
    Private Sub ElencoCompletoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElencoCompletoToolStripMenuItem.Click

        StampaSoloQtaMaggioriDiZero = False

        g_ReportStampa = "StampaInventario"

        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SoloArticoliConQtà0ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloArticoliConQtà0ToolStripMenuItem.Click

        StampaSoloQtaMaggioriDiZero = True

        g_ReportStampa = "StampaInventario"

        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Changing any of the three Campo selections reloads the grid.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

    Private Sub Campo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged

        AggiornaGriglia()

    End Sub

End Class
