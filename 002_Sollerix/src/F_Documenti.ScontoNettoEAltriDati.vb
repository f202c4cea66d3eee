' Runs the parts of the document form that handle the discount on the net amount to pay, copy
' transport and e-invoice header data from the latest document with the same code, print labels,
' and manage the per-line "Altri Dati" grid. GrigliaAltriDati is built by
' DimensionaGrigliaAltriDati, filled from TabellaAltriDatiRigheDocumento by
' CaricaGrigliaAltriDati, and written back by SalvaGrigliaAltriDati. Column 6 of that grid holds
' the Righe row an extra-data row belongs to. RiallineaNumeriRiga,
' CancellaRigheCorrispondentiAltriDati and ColoraPulsanteAltriDati keep that link and the line
' buttons consistent. Most edits set the shared Modificato flag, which the label-printing handlers
' check so that they save before printing.
Imports System.Data.OleDb

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the four transport fields from the first row of documents sharing this
    ''' CodiceDocumento, newest date first and then highest number. The query does not exclude the
    ''' current document's Indice, so a saved current document can itself be the row that is read.
    ''' </summary>
    Private Sub CaricaDatiUltimoDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaricaDatiUltimoDocumento.Click
        Dim cmd0 As New OleDbCommand
        Dim c0 As New Stopwatch()
        Dim Lettore As OleDbDataReader

        ' OleDb matches the ? placeholder by position, not by the "@CodiceDocumento" name given to
        ' AddWithValue. Only the first row returned is used.
        g_Comando = " select * from TabellaDocumenti where CodiceDocumento = ? ORDER BY DataDocumento Desc, NumeroDocumento DESC "
        cmd0.CommandText = g_Comando
        cmd0.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumento.Text)
        cmd0.Connection = ConnessioneDB
        Lettore = cmd0.ExecuteReader()

        ' The fields are cleared before reading, so they stay empty when no document with this
        ' code exists instead of keeping earlier values.
        TrasportoAMezzoDi.Text = ""
        Causale.Text = ""
        Porto.Text = ""
        Aspetto.Text = ""

        If Lettore.HasRows = True Then
            Lettore.Read()
            ' Only Porto is checked for DBNull here; TrasportoAMezzoDi, Causale and Aspetto are
            ' assigned as read.
            TrasportoAMezzoDi.Text = Lettore("TrasportoAMezzoDi")
            Causale.Text = Lettore("Causale")
            If IsDBNull(Lettore("Porto")) = False Then Porto.Text = Lettore("Porto") Else Porto.Text = ""
            Aspetto.Text = Lettore("Aspetto")
        End If

        ' Closing the reader frees the shared ConnessioneDB for the next command that runs on it.
        Lettore.Close()
    End Sub

    Private Sub PercentualeScontoNettoDaPagare_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PercentualeScontoNettoDaPagare.KeyPress
        ' A typed '.' (code 46) is replaced by ',' (code 44) before it reaches the box, so the
        ' percentage is always entered with a comma as the decimal separator.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 46 Then
            e.KeyChar = Chr(44)
        End If
    End Sub

    ''' <summary>
    ''' A value of zero or less blanks the box. A value above 100 is clamped to "100" and selected,
    ''' so the next keystroke replaces it; typing "150" leaves "100". The totals are then
    ''' recalculated on every key release.
    ''' </summary>
    Private Sub PercentualeScontoNettoDaPagare_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PercentualeScontoNettoDaPagare.KeyUp
        If ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) <= 0 Then PercentualeScontoNettoDaPagare.Text = ""
        If ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) > 100 Then
            PercentualeScontoNettoDaPagare.Text = "100" : PercentualeScontoNettoDaPagare.SelectAll()
        End If
        If PercentualeScontoNettoDaPagare.Text = "100" Then CalcolaTotali()

        ' Recalculating on each key release keeps the net amount to pay in step with the
        ' percentage as it is typed.
        CalcolaTotali()

        Modificato = True
    End Sub

    ''' <summary>
    ''' Leaving the box with an empty, zero or negative value, or one above 100, blanks it and
    ''' recalculates. Unlike KeyUp, a value over 100 is cleared here instead of clamped.
    ''' </summary>
    Private Sub PercentualeScontoNettoDaPagare_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeScontoNettoDaPagare.LostFocus
        If ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) <= 0 Or ConvertiInNumero(PercentualeScontoNettoDaPagare.Text) > 100 Then
            PercentualeScontoNettoDaPagare.Text = ""
            CalcolaTotali()
        End If
    End Sub

    ''' <summary>
    ''' Any change marks the document modified, including the changes that the KeyUp and LostFocus
    ''' handlers make from code.
    ''' </summary>
    Private Sub PercentualeScontoNettoDaPagare_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PercentualeScontoNettoDaPagare.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Handles the user's click on the check box. Checking enables the percentage box and moves the
    ''' caret into it. Unchecking moves focus to the check box, then clears and disables the
    ''' percentage box, so no stale percentage stays in the totals. Either way the totals are
    ''' recalculated.
    ''' </summary>
    Private Sub AbilitaScontoNettoDaPagare_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbilitaScontoNettoDaPagare.MouseUp


        If AbilitaScontoNettoDaPagare.Checked = True Then
            PercentualeScontoNettoDaPagare.Enabled = True
            PercentualeScontoNettoDaPagare.Focus()
        Else
            AbilitaScontoNettoDaPagare.Focus()
            PercentualeScontoNettoDaPagare.Text = ""
            PercentualeScontoNettoDaPagare.Enabled = False

        End If

        CalcolaTotali()

        Modificato = True
    End Sub
    ''' <summary>
    ''' Only keeps the Enabled state of the percentage box in step. It also fires when Checked is
    ''' set from code, where MouseUp does not fire.
    ''' </summary>
    Private Sub AbilitaScontoNettoDaPagare_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AbilitaScontoNettoDaPagare.CheckedChanged

        If AbilitaScontoNettoDaPagare.Checked = True Then
            PercentualeScontoNettoDaPagare.Enabled = True
        Else
            PercentualeScontoNettoDaPagare.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Works out the amount shown in LabelNettoDaPagare. It adds the PrezzoTotale of every line
    ''' plus the transport and collection expenses into vPrezzoT, and totals Ritenuta and Enasarco
    ''' on the flagged lines and expenses. It sums the taxable column of the VAT summary, then
    ''' combines these with ImportoBollo and the correction amount. The label shows a value only
    ''' while AbilitaScontoNettoDaPagare is checked; otherwise it stays "0,00 €".
    ''' </summary>
    Sub ValorizzaLabelBaseDiScontoNettoDaPagare()

        Dim DaTerzi_flag As Boolean = DaTerzi.Checked
        Dim Riga As Integer
        Dim ImportoBollo_t, AggiungiSottraiCorr_t, totaleScontoRitenuta, totaleScontoEnasarco As Double
        Dim CorrPercEna_t As Double
        Dim CorrPercRitenutaLineaCorrente, CorrPercEnasarcoLineaCorrente As Double
        Dim CorrPercRit_p As Double
        Dim PrezzoT, sommaBaseScontoTerzi As Double

        ' The "_p"/"_t" values are the rates. The PercentualeCalcolo values are the share of each
        ' amount the rate applies to. A Ritenuta line of 1000 with share 50 and rate 20 gives
        ' 1000/100*50/100*20 = 100.
        CorrPercRit_p = ConvertiInNumero(PercentualeRitenuta.Text)
        CorrPercRitenutaLineaCorrente = ConvertiInNumero(PercentualeCalcoloRitenuta.Text)
        CorrPercEna_t = ConvertiInNumero(PercentualeEnasarco.Text)
        CorrPercEnasarcoLineaCorrente = ConvertiInNumero(PercentualeCalcoloEnasarco.Text)

        ImportoBollo_t = ConvertiInNumero(ImportoBollo.Text)
        AggiungiSottraiCorr_t = ConvertiInNumero(ImportoSottraiAggiungi.Text)

        ' The label is reset first, so it reads zero whenever the section is disabled or nothing
        ' below writes it.
        LabelNettoDaPagare.Text = "0,00 €"
        Dim tImponibile As Double = 0

        'somma delle righe
        PrezzoT = 0 : Dim vPrezzoT As Double = 0
        ' A line whose total cell shows empty counts as 0. Every line is added to vPrezzoT,
        ' whether or not it carries Ritenuta or Enasarco.
        For Riga = 0 To Righe.RowCount - 1
            If Righe.Rows(Riga).Cells(NumColPrezzoTotale).FormattedValue = "" Then PrezzoT = 0 Else PrezzoT = CDbl(Righe.Rows(Riga).Cells(NumColPrezzoTotale).Value)

            vPrezzoT += PrezzoT

            ' With share 100, the short formula PrezzoT/100*rate gives the same result the general
            ' formula would give, for example 1000/100*20 = 200.
            If Righe.Rows(Riga).Cells(NumColRitenuta).Value = True Then
                If Righe.Rows(Riga).Cells(NumColPrezzoTotale).FormattedValue <> "" Then
                    If CorrPercRitenutaLineaCorrente = 100 Then
                        totaleScontoRitenuta += PrezzoT / 100 * CorrPercRit_p
                        sommaBaseScontoTerzi += PrezzoT
                    Else
                        totaleScontoRitenuta += PrezzoT / 100 * CorrPercRitenutaLineaCorrente / 100 * CorrPercRit_p
                        sommaBaseScontoTerzi += PrezzoT
                    End If
                End If
            End If

            ' The Enasarco amount follows the same pattern as Ritenuta. A line flagged for both
            ' adds to both totals.
            If Righe.Rows(Riga).Cells(NumColEnasarco).Value = True Then
                If Righe.Rows(Riga).Cells(NumColPrezzoTotale).FormattedValue <> "" Then
                    If CorrPercEnasarcoLineaCorrente = 100 Then
                        totaleScontoEnasarco += PrezzoT / 100 * CorrPercEna_t
                        sommaBaseScontoTerzi += PrezzoT
                    Else
                        totaleScontoEnasarco += PrezzoT / 100 * CorrPercEnasarcoLineaCorrente / 100 * CorrPercEna_t
                        sommaBaseScontoTerzi += PrezzoT
                    End If
                End If
            End If

        Next

        'spese di trasporto
        If ConvertiInNumero(ImportoSpese.Text) <> 0 And IvaSpese.Text <> "" Then
            ' Transport expenses count only when the amount is non-zero and a VAT code is set.
            ' Ritenuta on them depends on RitenutaSuSpese. Enasarco also needs AbilitaEnasarco and
            ' a TrovaValoreCodiceIva result above zero for the expense's code.
            PrezzoT = ConvertiInNumero(ImportoSpese.Text)

            If RitenutaSuSpese.Checked = True Then
                If CorrPercRitenutaLineaCorrente = 100 Then
                    totaleScontoRitenuta += PrezzoT / 100 * CorrPercRit_p
                    sommaBaseScontoTerzi += PrezzoT
                Else
                    totaleScontoRitenuta += PrezzoT / 100 * CorrPercRitenutaLineaCorrente / 100 * CorrPercRit_p
                    sommaBaseScontoTerzi += PrezzoT
                End If
            End If

            If AbilitaEnasarco.Checked = True And TrovaValoreCodiceIva(IvaSpese.Text) > 0 Then
                If CorrPercEnasarcoLineaCorrente = 100 Then
                    totaleScontoEnasarco += PrezzoT / 100 * CorrPercEna_t
                    sommaBaseScontoTerzi += PrezzoT
                Else
                    totaleScontoEnasarco += PrezzoT / 100 * CorrPercEnasarcoLineaCorrente / 100 * CorrPercEna_t
                    sommaBaseScontoTerzi += PrezzoT
                End If
            End If
        Else
            ' PrezzoT must be zeroed here because it still holds the last line's price; without
            ' this, the addition to vPrezzoT below would count that line twice.
            PrezzoT = 0
        End If

        'somma spese di trasporto
        vPrezzoT += PrezzoT

        'spese di incasso
        If ConvertiInNumero(ImportoSpeseIncasso.Text) <> 0 And CodiceIvaSpeseIncasso.Text <> "" Then
            ' For collection expenses the Ritenuta switch is AbilitaRitenuta, not RitenutaSuSpese
            ' as for transport expenses.
            PrezzoT = ConvertiInNumero(ImportoSpeseIncasso.Text)

            If AbilitaRitenuta.Checked = True Then
                If CorrPercRitenutaLineaCorrente = 100 Then
                    totaleScontoRitenuta += PrezzoT / 100 * CorrPercRit_p
                    sommaBaseScontoTerzi += PrezzoT
                Else
                    totaleScontoRitenuta += PrezzoT / 100 * CorrPercRitenutaLineaCorrente / 100 * CorrPercRit_p
                    sommaBaseScontoTerzi += PrezzoT
                End If
            End If

            If AbilitaEnasarco.Checked = True And TrovaValoreCodiceIva(CodiceIvaSpeseIncasso.Text) > 0 Then
                If CorrPercEnasarcoLineaCorrente = 100 Then
                    totaleScontoEnasarco += PrezzoT / 100 * CorrPercEna_t
                    sommaBaseScontoTerzi += PrezzoT
                Else
                    totaleScontoEnasarco += PrezzoT / 100 * CorrPercEnasarcoLineaCorrente / 100 * CorrPercEna_t
                    sommaBaseScontoTerzi += PrezzoT
                End If
            End If

        Else
            ' As with transport expenses, zeroing stops the last amount held in PrezzoT from being
            ' added to vPrezzoT again.
            PrezzoT = 0
        End If

        'somma spese di incasso
        vPrezzoT += PrezzoT

        'somma totale iva riepilogo
        Dim ImponibileTotale As Double = 0
        Dim SumOfImponibileTotale As Double = 0 : Dim SumOfImponibileTotaleTerzi As Double = 0

        ' Column 3 of each VAT summary row is read as its taxable amount and column 0 as its VAT
        ' code. When DaTerzi is checked, rows whose code is in the class "Acq. intra-UE" or "N6 -
        ' Acq. rev. charge" are also totalled so they can be subtracted.
        For Riga1 As Integer = 0 To GrigliaIvaDocumento.RowCount - 1
            ImponibileTotale = GrigliaIvaDocumento.Rows(Riga1).Cells(3).Value
            SumOfImponibileTotale += ImponibileTotale
            If DaTerzi_flag = True Then
                Dim claRighe As String = TrovaClasseCodiceIva(GrigliaIvaDocumento.Rows(Riga1).Cells(0).FormattedValue)
                If claRighe = "Acq. intra-UE" Or claRighe = "N6 - Acq. rev. charge" Then
                    SumOfImponibileTotaleTerzi += ImponibileTotale
                End If
            End If
        Next

        ' tImponibile is computed only when there is some Ritenuta, Enasarco, third-party amount
        ' or stamp duty, or when SplitPayment is checked. Otherwise it stays 0 and the fallback at
        ' the end picks the displayed total. With SplitPayment, the VAT summary total is left out
        ' of the sum.
        If totaleScontoRitenuta <> 0 Or totaleScontoEnasarco <> 0 Or SumOfImponibileTotaleTerzi <> 0 Or ImportoBollo_t <> 0 Or SplitPayment.Checked = True Then
            If SplitPayment.Checked = True Then
                tImponibile = vPrezzoT + ImportoBollo_t - totaleScontoRitenuta - totaleScontoEnasarco - SumOfImponibileTotaleTerzi
            Else
                tImponibile = vPrezzoT + SumOfImponibileTotale + ImportoBollo_t - totaleScontoRitenuta - totaleScontoEnasarco - SumOfImponibileTotaleTerzi
            End If
        End If

        ' For XML export the stamp duty added just above is taken out again. With stamp duty 2 and
        ' nothing else, the sum includes +2 and then -2 here.
        If ImportoBollo_t <> 0 And EsportazioneXML.Checked = True Then
            tImponibile = tImponibile - ImportoBollo_t
        End If

        'correttivo
        If TipoSottraiAggiungi.Text <> "" Then
            If AggiungiSottraiCorr_t <> 0 Then
                If tImponibile <> 0 Then
                    If TipoSottraiAggiungi.Text = "+" Then tImponibile = ConvertiInNumero(tImponibile) + AggiungiSottraiCorr_t Else tImponibile = ConvertiInNumero(tImponibile) - AggiungiSottraiCorr_t
                Else
                    If TipoSottraiAggiungi.Text = "+" Then tImponibile = ConvertiInNumero(TotaleDocumento.Text) + AggiungiSottraiCorr_t Else tImponibile = ConvertiInNumero(TotaleDocumento.Text) - AggiungiSottraiCorr_t
                End If
            End If
        End If

        ' With no computed amount, a private customer or one with no PartitaIva gets
        ' TotaleDocumento and others get TotaleImponibile. This matches the two bases described in
        ' InformazioniScontoNettoDaPagare. Amounts are rounded to g_DecimaliValuta.
        If AbilitaScontoNettoDaPagare.Checked = True Then
            If tImponibile <> 0 Then
                LabelNettoDaPagare.Text = FormatNumber(tImponibile, g_DecimaliValuta) & " €"
            Else
                If UtentePrivato.Checked = True Or PartitaIva.Text = "" Then
                    LabelNettoDaPagare.Text = FormatNumber(ConvertiInNumero(TotaleDocumento.Text), g_DecimaliValuta) & " €"
                Else
                    LabelNettoDaPagare.Text = FormatNumber(ConvertiInNumero(TotaleImponibile.Text), g_DecimaliValuta) & " €"
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the help text for the section. Chr(10)+Chr(13) pairs break the message into lines, and
    ''' Chr(34) adds the quotes.
    ''' </summary>
    Private Sub InformazioniScontoNettoDaPagare_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InformazioniScontoNettoDaPagare.Click
        MsgBox("Questa sezione è dedicata allo sconto sul netto da pagare, da utilizzare ad es. in caso di cessione del credito." + Chr(10) + Chr(13) + _
               "Nel caso in cui venga utilizzata questa procedura, dev'esser inserito il riferimento normativo nella causale del documento o nella sezione " + Chr(34) + "Altri dati gestionali" + Chr(34) + "." + Chr(10) + Chr(13) + Chr(10) + Chr(13) + _
               "Esempio dicitura: " + Chr(34) + "Sconto praticato in base all’121 del D.L. 19/05/2020, n°34" + Chr(34) + Chr(10) + Chr(13) + Chr(10) + Chr(13) + _
               "------------------------------------" + Chr(10) + Chr(13) + _
               "Tipo calcolo: " + Chr(10) + Chr(13) + Chr(10) + Chr(13) + _
               "- Su imponibile" + Chr(10) + Chr(13) + _
               "-- vs. Aziende" + Chr(10) + Chr(13) + Chr(10) + Chr(13) + _
               "- Sul totale documento" + Chr(10) + Chr(13) + _
               "-- vs. Persone fisiche (" + Chr(34) + "Utente privato" + Chr(34) + ")" + Chr(10) + Chr(13) + _
               "-- vs. Condomini (valorizzando solo il CF del cliente)", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' If the document has unsaved changes, Cancel aborts the print and OK saves first.
    ''' NoMSGConfermaOperazione is true only for the duration of the save call. Disposing the
    ''' default instance of F_StampaEtichetteNEW makes ShowDialog open a new one, and
    ''' g_ChiChiamaStampaEtichetteNEW tells that form which caller opened it.
    ''' </summary>
    Private Sub StampaEtichettaIntestatario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StampaEtichettaIntestatario.Click
        If Modificato = True Then
            If MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", vbCritical + vbOKCancel + vbQuestion) = MsgBoxResult.Cancel Then Exit Sub
            NoMSGConfermaOperazione = True
            SalvaDocumento_Click("", AcceptButton)
            NoMSGConfermaOperazione = False
        End If

        g_ChiChiamaStampaEtichetteNEW = "Documento_StampaIntestatario"
        F_StampaEtichetteNEW.Dispose()
        F_StampaEtichetteNEW.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same save-then-print sequence as the header label, with the destination caller string.
    ''' </summary>
    Private Sub StampaEtichettaDestinazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StampaEtichettaDestinazione.Click
        If Modificato = True Then
            If MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", vbCritical + vbOKCancel + vbQuestion) = MsgBoxResult.Cancel Then Exit Sub
            NoMSGConfermaOperazione = True
            SalvaDocumento_Click("", AcceptButton)
            NoMSGConfermaOperazione = False
        End If

        g_ChiChiamaStampaEtichetteNEW = "Documento_StampaDestinazione"
        F_StampaEtichetteNEW.Dispose()
        F_StampaEtichetteNEW.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same save-then-print sequence, with the document-lines caller string.
    ''' </summary>
    Private Sub StampaEtichettaRigheDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StampaEtichettaRigheDocumento.Click
        If Modificato = True Then
            If MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", vbCritical + vbOKCancel + vbQuestion) = MsgBoxResult.Cancel Then Exit Sub
            NoMSGConfermaOperazione = True
            SalvaDocumento_Click("", AcceptButton)
            NoMSGConfermaOperazione = False
        End If

        g_ChiChiamaStampaEtichetteNEW = "Documento_StampaRigheDocumento"
        F_StampaEtichetteNEW.Dispose()
        F_StampaEtichetteNEW.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid's columns from scratch: it unbinds any data source, removes the existing
    ''' columns and turns off auto-generation, so only the twelve columns below exist. It must run
    ''' before CaricaGrigliaAltriDati, which writes cells 0 to 11.
    ''' </summary>
    Sub DimensionaGrigliaAltriDati()

        GrigliaAltriDati.DataSource = Nothing
        GrigliaAltriDati.RowCount = 1
        GrigliaAltriDati.ColumnCount = 0
        GrigliaAltriDati.Refresh()
        GrigliaAltriDati.AutoGenerateColumns = False

        Dim Colonna0 As New DataGridViewTextBoxColumn
        Colonna0.HeaderText = "Indice" : Colonna0.Width = 100

        Dim Colonna0a As New DataGridViewTextBoxColumn
        Colonna0a.HeaderText = "Indice doc." : Colonna0a.Width = 100

        Dim Colonna1 As New DataGridViewTextBoxColumn
        Colonna1.HeaderText = "Codice doc." : Colonna1.Width = 100

        Dim Colonna2 As New DataGridViewTextBoxColumn
        Colonna2.HeaderText = "Numero doc." : Colonna2.Width = 105

        Dim Colonna3 As New DataGridViewTextBoxColumn
        Colonna3.HeaderText = "Serie doc." : Colonna3.Width = 100

        Dim Colonna4 As New DataGridViewTextBoxColumn
        Colonna4.HeaderText = "Data doc." : Colonna4.Width = 100

        Dim Colonna5 As New DataGridViewTextBoxColumn
        Colonna5.HeaderText = "Numero riga" : Colonna5.Width = 100

        Dim Colonna6 As New DataGridViewTextBoxColumn
        Colonna6.HeaderText = "Ordinamento" : Colonna6.Width = 100

        Dim Colonna6a As New DataGridViewTextBoxColumn
        Colonna6a.HeaderText = "Tipo Dato" : Colonna6a.Width = 100

        Dim Colonna7 As New DataGridViewTextBoxColumn
        Colonna7.HeaderText = "Rif. Testo" : Colonna7.Width = 100

        Dim Colonna8 As New DataGridViewTextBoxColumn
        Colonna8.HeaderText = "Rif. Numero" : Colonna8.Width = 100

        Dim Colonna9 As New DataGridViewTextBoxColumn
        Colonna9.HeaderText = "Rif. Data" : Colonna9.Width = 100

        ' The insertion order fixes the column indexes that the load, save and line-link methods
        ' use: 6 is the line number, 7 the ordering, and 8 to 11 TipoDato, text, number and date.
        ' Reordering them would break all of those methods.
        GrigliaAltriDati.Columns.Insert(0, Colonna0)
        GrigliaAltriDati.Columns.Insert(1, Colonna0a)
        GrigliaAltriDati.Columns.Insert(2, Colonna1)
        GrigliaAltriDati.Columns.Insert(3, Colonna2)
        GrigliaAltriDati.Columns.Insert(4, Colonna3)
        GrigliaAltriDati.Columns.Insert(5, Colonna4)
        GrigliaAltriDati.Columns.Insert(6, Colonna5)
        GrigliaAltriDati.Columns.Insert(7, Colonna6)
        GrigliaAltriDati.Columns.Insert(8, Colonna6a)
        GrigliaAltriDati.Columns.Insert(9, Colonna7)
        GrigliaAltriDati.Columns.Insert(10, Colonna8)
        GrigliaAltriDati.Columns.Insert(11, Colonna9)

        ' Header sorting is turned off so the rows keep the NumeroRiga/Ordinamento order they were
        ' loaded in.
        For s As Integer = 0 To GrigliaAltriDati.ColumnCount - 1
            GrigliaAltriDati.Columns(s).SortMode = DataGridViewColumnSortMode.NotSortable  'disattiva gestione ascendente discendente
        Next s

    End Sub

    ''' <summary>
    ''' Rows added from code, including those added by CaricaGrigliaAltriDati, also set Modificato.
    ''' </summary>
    Private Sub GrigliaAltriDati_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GrigliaAltriDati.RowsAdded
        Modificato = True
    End Sub

    Private Sub GrigliaAltriDati_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles GrigliaAltriDati.RowsRemoved
        Modificato = True
    End Sub

    ''' <summary>
    ''' Appends, without clearing, the stored extra-data rows of the document whose Indice is in the
    ''' form, ordered by line number and then ordering. Val turns an empty Indice into 0. Dates are
    ''' shown in short format, and RiferimentoData stays blank when it is DBNull.
    ''' </summary>
    Sub CaricaGrigliaAltriDati()
        Dim cmd0 As New OleDbCommand
        Dim Lettore As OleDbDataReader
        Dim Stringa As String

        Stringa = "Select * FROM  TabellaAltriDatiRigheDocumento where IndiceAssociatoDocumento = " & Val(Indice.Text) & " ORDER BY NumeroRiga, Ordinamento "
        cmd0.CommandText = Stringa

        cmd0.Connection = ConnessioneDB
        Lettore = cmd0.ExecuteReader()

        If Lettore.HasRows = True Then
            While Lettore.Read()

                GrigliaAltriDati.Rows.Add()
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(0).Value = Lettore("Indice")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(1).Value = Lettore("IndiceAssociatoDocumento")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(2).Value = Lettore("CodiceDocumento")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(3).Value = Lettore("NumeroDocumento")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(4).Value = Lettore("SerieDocumento")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(5).Value = FormatDateTime(Lettore("DataDocumento"), vbShortDate)
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(6).Value = Lettore("NumeroRiga")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(7).Value = Lettore("Ordinamento")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(8).Value = Lettore("TipoDato")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(9).Value = Lettore("RiferimentoTesto")
                GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(10).Value = Lettore("RiferimentoNumero")
                If IsDBNull(Lettore("RiferimentoData")) = False Then GrigliaAltriDati.Rows(GrigliaAltriDati.RowCount - 1).Cells(11).Value = FormatDateTime(Lettore("RiferimentoData"), vbShortDate)

            End While
        End If

        Lettore.Close()


        ' When no rows were loaded, ColoraPulsanteAltriDati is not called, so the colours already
        ' on Righe are left unchanged.
        If GrigliaAltriDati.RowCount > 0 Then ColoraPulsanteAltriDati()

        GrigliaAltriDati.ClearSelection()

    End Sub

    ''' <summary>
    ''' Replaces all stored extra data of the document: it deletes every row for its Indice and
    ''' inserts one row per grid row. The header values come from the form fields, not from grid
    ''' cells 2 to 5. In cloud mode the statements are joined with ";" and run as one batch.
    ''' Otherwise each runs at once inside a transaction on ConnessioneDB.
    ''' </summary>
    Sub SalvaGrigliaAltriDati()

        Dim cmd0 As New OleDbCommand
        Dim cmd1 As New OleDbCommand
        Dim Riga As Integer
        Dim Stringa1 As String = ""

        Dim Stringa As String
        Dim Transazione As OleDbTransaction = Nothing

        Try
        g_Comando = "DELETE from TabellaAltriDatiRigheDocumento where IndiceAssociatoDocumento = " & Val(Indice.Text) & " "

        If g_ArchivioinCloud = True Then
            Stringa1 += g_Comando + ";"
        Else
            Transazione = ConnessioneDB.BeginTransaction()
            cmd0.CommandText = g_Comando
            cmd0.Connection = ConnessioneDB
            cmd0.Transaction = Transazione
            cmd0.ExecuteNonQuery()
            cmd0.Dispose()
        End If

        For Riga = 0 To GrigliaAltriDati.RowCount - 1
            g_Comando = "INSERT INTO TabellaAltriDatiRigheDocumento (IndiceAssociatoDocumento, CodiceDocumento, NumeroDocumento, SerieDocumento, DataDocumento, TipoDato, RiferimentoTesto, RiferimentoNumero, RiferimentoData, NumeroRiga, Ordinamento) "
            g_Comando += "VALUES ("
            g_Comando = g_Comando & "" & Val(Indice.Text) & ", "
            g_Comando += "'" + FunzioniGenerali.ConvertiInStringa(CodiceDocumento.Text) + "', "
            g_Comando = g_Comando & "" & Val(NumeroDocumento.Text) & ", "
            g_Comando += "'" + FunzioniGenerali.ConvertiInStringa(SerieDocumento.Text) + "', "
            g_Comando = g_Comando & "'" & DateValue(DataDocumento.Text) & "', "
            g_Comando += "'" + FunzioniGenerali.ConvertiInStringa(GrigliaAltriDati.Rows(Riga).Cells(8).FormattedValue) + "',"
            g_Comando += "'" + FunzioniGenerali.ConvertiInStringa(GrigliaAltriDati.Rows(Riga).Cells(9).FormattedValue) + "',"
            g_Comando += "'" + FunzioniGenerali.ConvertiInStringa(GrigliaAltriDati.Rows(Riga).Cells(10).FormattedValue) + "',"
            ' The reference date is written only when IsDateCris accepts the cell text; otherwise
            ' the column is set to Null.
            If IsDateCris(GrigliaAltriDati.Rows(Riga).Cells(11).FormattedValue) = True Then
                g_Comando = g_Comando & "'" & DateValue(GrigliaAltriDati.Rows(Riga).Cells(11).FormattedValue) & "',"
            Else
                g_Comando += "Null,"
            End If
            ' Val turns an empty line number or ordering into 0.
            g_Comando = g_Comando & "" & Val(GrigliaAltriDati.Rows(Riga).Cells(6).FormattedValue) & ", "
            g_Comando = g_Comando & "" & Val(GrigliaAltriDati.Rows(Riga).Cells(7).FormattedValue) & " "
            g_Comando += ") "

            If g_ArchivioinCloud = True Then
                Stringa1 += g_Comando + ";"
            Else
                cmd0.CommandText = g_Comando
                cmd0.Connection = ConnessioneDB
                cmd0.Transaction = Transazione
                cmd0.ExecuteNonQuery()
                cmd0.Dispose()
            End If

        Next Riga

        ' A transaction exists only in local mode, so only that mode commits here.
        If Transazione IsNot Nothing Then Transazione.Commit()
        Catch
            ' On any failure in local mode, the delete and the inserts already run are rolled back
            ' together, so the stored rows are unchanged, and the exception is passed on to the
            ' caller.
            If Transazione IsNot Nothing Then Transazione.Rollback()
            Throw
        End Try

        ' The cloud batch runs after the Try block, once the statements for every row have been
        ' collected, as a single command translated by TraduciQueryPerSQL.
        If g_ArchivioinCloud = True Then
            Stringa = TraduciQueryPerSQL(Stringa1)
            cmd1.CommandText = Stringa
            cmd1.Connection = ConnessioneDB
            cmd1.ExecuteNonQuery()
            cmd1.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Keeps column 6 of GrigliaAltriDati (the grid row of Righe an extra-data row belongs to) in
    ''' step when a line is inserted at, or deleted from, position Riga.
    ''' </summary>
    Public Sub RiallineaNumeriRiga(ByVal Operazione As String, ByVal Riga As Integer)
        ' On insertion at 3, linked numbers 3 and 5 become 4 and 6, and 2 is unchanged. On
        ' deletion at 3, number 4 becomes 3, and rows still at 3 keep their number. Any other
        ' Operazione string changes nothing.
        For R As Integer = 0 To GrigliaAltriDati.RowCount - 1
            Dim NumeroRiga As Integer = Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue)
            If Operazione = "Inserimento" And NumeroRiga >= Riga Then
                GrigliaAltriDati.Rows(R).Cells(6).Value = NumeroRiga + 1
            End If
            If Operazione = "Cancellazione" And NumeroRiga > Riga Then
                GrigliaAltriDati.Rows(R).Cells(6).Value = NumeroRiga - 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the extra-data rows linked to line Riga of Righe.
    ''' </summary>
    Public Sub CancellaRigheCorrispondentiAltriDati(ByVal Riga As Integer)
        ' The loop runs backwards so that RemoveAt does not shift rows that have not been checked
        ' yet.
        For R As Integer = GrigliaAltriDati.RowCount - 1 To 0 Step -1
            If Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = Riga Then GrigliaAltriDati.Rows.RemoveAt(R)
        Next
    End Sub

    ''' <summary>
    ''' Colours the "Altri Dati" button of each line that has extra data, and resets the others.
    ''' </summary>
    Public Sub ColoraPulsanteAltriDati()
        ' Each line is checked against every extra-data row, so the cost grows with lines times
        ' rows. Lines without data are reset on every call, so calling it after any change leaves
        ' the colours exact.
        For Riga As Integer = 0 To Righe.RowCount - 1
            Dim ConDati As Boolean = False
            For R As Integer = 0 To GrigliaAltriDati.RowCount - 1
                If Val(GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = Riga Then
                    ConDati = True
                    Exit For
                End If
            Next
            If ConDati Then
                Righe.Rows(Riga).Cells(NumColAltriDati).Style.BackColor = Color.LightGreen
                Righe.Rows(Riga).Cells(NumColAltriDati).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            Else
                Righe.Rows(Riga).Cells(NumColAltriDati).Style.BackColor = Color.Empty
                ' A Nothing font lets the cell fall back to the grid's inherited font.
                Righe.Rows(Riga).Cells(NumColAltriDati).Style.Font = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any edit to the e-invoice header fields marks the document modified.
    ''' </summary>
    Private Sub DatiFE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CausaleFE.TextChanged, TipoDato.TextChanged, RiferimentoTesto.TextChanged, RiferimentoNumero.TextChanged, RiferimentoData.TextChanged
        Modificato = True
    End Sub

    Private Sub RiferimentoNumero_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RiferimentoNumero.LostFocus
        ' Shown as loaded: with the currency's decimals, and blank when zero.
        If ConvertiInNumeroPerDB(RiferimentoNumero.Text) = 0 Then
            RiferimentoNumero.Text = ""
        Else
            ' The zero test uses ConvertiInNumeroPerDB, while the displayed value comes from
            ' ConvertiInNumero.
            RiferimentoNumero.Text = FormatNumber(ConvertiInNumero(RiferimentoNumero.Text), g_DecimaliValuta)
        End If
    End Sub

    Private Sub RiferimentoData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RiferimentoData.DoubleClick
        ' Errors raised by the calendar dialog or the assignments are skipped. g_DataSelezionata
        ' carries the current text in and the chosen date out; an empty result leaves the field as
        ' it was.
        On Error Resume Next
        g_DataSelezionata = RiferimentoData.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then RiferimentoData.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub

    Private Sub RiferimentoData_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RiferimentoData.LostFocus
        ' The typed text is first normalised by ConvertiInData and then blanked if IsDateCris
        ' rejects it.
        RiferimentoData.Text = ConvertiInData(RiferimentoData.Text)
        If IsDateCris(RiferimentoData.Text) = False Then RiferimentoData.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the e-invoice header data (reason, data type, references) of the latest document
    ''' with this code, as CaricaDatiUltimoDocumento does for the transport data.
    ''' </summary>
    Private Sub CaricaDatiFEUltimoDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaricaDatiFEUltimoDocumento.Click
        Dim cmd0 As New OleDbCommand
        Dim Lettore As OleDbDataReader

        ' The current document is excluded through Indice <> ?. The parameters are bound by
        ' position, so they must be added in the same order as the placeholders.
        g_Comando = " select * from TabellaDocumenti where CodiceDocumento = ? and Indice <> ? ORDER BY DataDocumento Desc, NumeroDocumento DESC "
        cmd0.CommandText = g_Comando
        cmd0.Parameters.AddWithValue("@CodiceDocumento", CodiceDocumento.Text)
        cmd0.Parameters.AddWithValue("@Indice", CInt(Val(Indice.Text)))
        cmd0.Connection = ConnessioneDB
        Lettore = cmd0.ExecuteReader()

        ' The fields are cleared first, so they end up empty when no other document has this code,
        ' and DBNull columns below leave them blank.
        CausaleFE.Text = ""
        TipoDato.Text = ""
        RiferimentoTesto.Text = ""
        RiferimentoNumero.Text = ""
        RiferimentoData.Text = ""

        If Lettore.HasRows = True Then
            Lettore.Read()
            If Not IsDBNull(Lettore("CausaleFE")) Then CausaleFE.Text = Lettore("CausaleFE")
            If Not IsDBNull(Lettore("TipoDato")) Then TipoDato.Text = Lettore("TipoDato")
            If Not IsDBNull(Lettore("RiferimentoTesto")) Then RiferimentoTesto.Text = Lettore("RiferimentoTesto")
            ' A zero reference number is left blank and others are shown with the currency's
            ' decimals, as RiferimentoNumero_LostFocus shows them.
            If Not IsDBNull(Lettore("RiferimentoNumero")) Then
                If ConvertiInNumeroPerDB(Lettore("RiferimentoNumero")) <> 0 Then RiferimentoNumero.Text = FormatNumber(Lettore("RiferimentoNumero"), g_DecimaliValuta)
            End If
            If Not IsDBNull(Lettore("RiferimentoData")) Then RiferimentoData.Text = Lettore("RiferimentoData")
        End If

        Lettore.Close()
    End Sub

End Class
