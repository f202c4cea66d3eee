' Loads the active articles of a source warehouse into the movement grid, narrowed by up to four
' text filters and an optional minimum quantity. The click handler first runs a COUNT query to
' size the progress bar. It then runs a SELECT with the same joins, filters and parameter order,
' adding one grid row per record and advancing the bar. The other handlers keep quantity inputs in
' range, enable dependent controls, swap button images, and show or hide the hint labels over the
' filter boxes.
Imports System.Data.OleDb

Partial Public Class F_SpostamentoArticoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the two warehouse codes match, the handler only warns. Otherwise it rebuilds the grid
    ''' from scratch and ends with CalcolaTotali filling the totals row.
    ''' </summary>
    Private Sub InserisciArticoliInGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciArticoliInGriglia.Click

        ' The check compares the code text boxes, not the descriptions. It runs before any query,
        ' so nothing in the grid changes when it fails.
        If CodiceMagazzinoPartenza.Text = CodiceMagazzinoArrivo.Text Then
            MsgBox("Attenzione il magazzino di arrivo non può corrispondere con quello di partenza!", MsgBoxStyle.Critical)
            MagazzinoArrivo.Focus()
        Else

            Me.Cursor = Cursors.WaitCursor

            ' One command object serves both queries. OleDb binds "?" placeholders by position
            ' rather than by name, so each build clears the parameters and adds them in the order
            ' the placeholders appear.
            Dim ObjCmd As New OleDbCommand
            Dim Tot As Integer = 0


            '------------------------------------------------------------------------------
            'RECORDSET TOTALI RECORD DA ELABORARE
            'RECORDSET TOTALI RECORD DA ELABORARE
            'RECORDSET TOTALI RECORD DA ELABORARE
            '------------------------------------------------------------------------------

            ObjCmd.Parameters.Clear()
            ' The count must use exactly the joins and WHERE clauses of the SELECT below, or the
            ' progress bar maximum will not match the rows read. Because the WHERE tests columns
            ' of the joined table, only articles with an active association to the source
            ' warehouse are counted.
            g_Comando = "Select  count(*) as TotaleArticoli From TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice WHERE TabellaArticoli.ArticoloAttivo = 1 and TabellaArticoli.Tipologia = 'Articolo' and TabellaMagazziniAssociataArticoli.CodiceMagazzino = ? and TabellaMagazziniAssociataArticoli.Attivo = 1 "
            ObjCmd.Parameters.AddWithValue("?", CodiceMagazzinoPartenza.Text)
            ' Each non-empty filter appends its clause and its parameter in the same step, keeping
            ' the order: source warehouse first, then Campo1 to Campo4. An empty box adds no
            ' condition on that column.
            If Not Campo1.Text = "" Then
                g_Comando = g_Comando & " and TabellaArticoli.Campo1 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo1.Text)
            End If
            If Not Campo2.Text = "" Then
                g_Comando = g_Comando & " and TabellaArticoli.Campo2 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo2.Text)
            End If
            If Not Campo3.Text = "" Then
                g_Comando = g_Comando & " and TabellaArticoli.Campo3 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo3.Text)
            End If
            If Not Campo4.Text = "" Then
                g_Comando = g_Comando & " and TabellaArticoli.Campo4 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo4.Text)
            End If
            If AbilitaArticoliConQtaMaggioreDi.Checked Then
                ' The threshold is written into the SQL text rather than passed as a parameter.
                ' Invariant culture makes the decimal separator a period whatever the UI culture,
                ' so 2.5 becomes "Qta > 2.5". The test is strict, so an article whose quantity
                ' equals the threshold is left out.
                g_Comando = g_Comando & " and TabellaMagazziniAssociataArticoli.Qta > " & Convert.ToString(ConvertiInNumero(ArticoliConQtaMaggioreDi.Text), Globalization.CultureInfo.InvariantCulture) & " "
            End If
            ' The translation runs after every clause has been appended, so it applies to the
            ' whole statement.
            If g_ArchivioinCloud = True Then
                g_Comando = TraduciQueryPerSQL(g_Comando)
            End If

            ObjCmd.CommandText = g_Comando
            ObjCmd.Connection = ConnessioneDB

            Dim RstTot As OleDbDataReader = ObjCmd.ExecuteReader
            If RstTot.HasRows Then
                RstTot.Read()
                ' With no rows or a NULL count, Tot stays 0 and the progress bar maximum becomes
                ' 0.
                If IsDBNull(RstTot("TotaleArticoli")) = False Then
                    Tot = CInt(RstTot("TotaleArticoli"))
                End If
            End If
            RstTot.Close()

            'INSERISCE IL TOTALE DELLA PROGRESS BAR PRENDENDOLO DALLA VARIABILE calcolata in precedenza
            ProgressBarMenu.Maximum = Tot
            ProgressBarMenu.Value = 0

            '------------------------------------------------------------------------------
            'FINE RECORDSET PER CALCOLARE IL TOTALE RECORD DA ELABORARE
            'FINE RECORDSET PER CALCOLARE IL TOTALE RECORD DA ELABORARE
            'FINE RECORDSET PER CALCOLARE IL TOTALE RECORD DA ELABORARE
            '------------------------------------------------------------------------------

            ObjCmd.Parameters.Clear()
            Dim stringa As String = "Select * From TabellaArticoli LEFT JOIN TabellaMagazziniAssociataArticoli ON TabellaMagazziniAssociataArticoli.CodiceArticoloAssociato = TabellaArticoli.Codice WHERE TabellaArticoli.ArticoloAttivo = 1 and TabellaArticoli.Tipologia = 'Articolo' and TabellaMagazziniAssociataArticoli.CodiceMagazzino = ? and TabellaMagazziniAssociataArticoli.Attivo = 1 "
            ObjCmd.Parameters.AddWithValue("?", CodiceMagazzinoPartenza.Text)
            If Not Campo1.Text = "" Then
                stringa = stringa & " and TabellaArticoli.Campo1 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo1.Text)
            End If
            If Not Campo2.Text = "" Then
                stringa = stringa & " and TabellaArticoli.Campo2 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo2.Text)
            End If
            If Not Campo3.Text = "" Then
                stringa = stringa & " and TabellaArticoli.Campo3 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo3.Text)
            End If
            If Not Campo4.Text = "" Then
                stringa = stringa & " and TabellaArticoli.Campo4 = ? "
                ObjCmd.Parameters.AddWithValue("?", Campo4.Text)
            End If
            If AbilitaArticoliConQtaMaggioreDi.Checked Then
                stringa = stringa & " and TabellaMagazziniAssociataArticoli.Qta > " & Convert.ToString(ConvertiInNumero(ArticoliConQtaMaggioreDi.Text), Globalization.CultureInfo.InvariantCulture) & " "
            End If
            Dim QtaDaInserire As Double
            ' Resetting RowCount to 1 discards rows from any earlier load. For example, with 3
            ' matching articles, Rows.Add runs three times and the grid has 4 rows. Data goes into
            ' indices 0, 1 and 2, and index 3 stays free for the totals.
            GrigliaSpostamento.RowCount = 1 'PER LA RIGA DEI TOTALI
            ' The proposed quantity is read once, before the loop. It is used only when
            ' InserisciGiacenzaArticolo is unchecked.
            QtaDaInserire = ConvertiInNumero(QtaProposta.Text)

            If g_ArchivioinCloud = True Then
                stringa = TraduciQueryPerSQL(stringa)
            End If


            ObjCmd.CommandText = stringa
            ObjCmd.Connection = ConnessioneDB

            Dim Rst As OleDbDataReader = ObjCmd.ExecuteReader

            Dim I As Integer = 0
            Dim Riga As Integer = 0
            If Rst.HasRows Then
                Do While Rst.Read()
                    I = I + 1
                    GrigliaSpostamento.Rows.Add()

                    ' Riga counts the rows already written, starting at 0, so each record fills
                    ' the next row from the top.
                    GrigliaSpostamento.Rows(Riga).Cells(0).Value = Rst("Codice")
                    GrigliaSpostamento.Rows(Riga).Cells(1).Value = Rst("Descrizione")
                    GrigliaSpostamento.Rows(Riga).Cells(2).Value = Rst("UM")

                    If InserisciGiacenzaArticolo.Checked Then
                        ' The table-qualified name takes the association row's Qta for the source
                        ' warehouse from the joined result. A NULL stock leaves the cell blank.
                        If IsDBNull(Rst("TabellaMagazziniAssociataArticoli.Qta")) = False Then
                            GrigliaSpostamento.Rows(Riga).Cells(3).Value = FormatNumber(Rst("TabellaMagazziniAssociataArticoli.Qta"), g_DecimaliQta)
                        Else
                            GrigliaSpostamento.Rows(Riga).Cells(3).Value = ""
                        End If
                    Else
                        GrigliaSpostamento.Rows(Riga).Cells(3).Value = FormatNumber(QtaDaInserire, g_DecimaliQta)
                    End If

                    ' Any quantity that formats to zero is shown blank, whether it came from stock
                    ' or from the proposal. For example, with g_DecimaliQta = 2, a stock of 0.001
                    ' formats to the same string as 0 and is cleared too.
                    If GrigliaSpostamento.Rows(Riga).Cells(3).Value = FormatNumber(0, g_DecimaliQta) Then
                        GrigliaSpostamento.Rows(Riga).Cells(3).Value = ""
                    End If

                    ' Both warehouse cells repeat on every row as the code, " - ", then the
                    ' description returned by TrovaDescrizioneCodiceMagazzino.
                    GrigliaSpostamento.Rows(Riga).Cells(4).Value = CodiceMagazzinoPartenza.Text + " - " + TrovaDescrizioneCodiceMagazzino(CodiceMagazzinoPartenza.Text)
                    GrigliaSpostamento.Rows(Riga).Cells(5).Value = CodiceMagazzinoArrivo.Text + " - " + TrovaDescrizioneCodiceMagazzino(CodiceMagazzinoArrivo.Text)

                    Riga = Riga + 1

                    ' The bar moves one step per record read. Refresh repaints it straight away
                    ' because the loop runs on the UI thread without yielding.
                    ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                    ProgressBarMenu.Refresh()

                Loop
            End If
            Rst.Close()

            'CALCOLA GLI IMPORTI SOMMANDOLI IN TUTTO IL DOCUMENTO E VISUALIZZA IL RISULTATO NELL'ULTIMA RIGA DI GRIGLIA
            CalcolaTotali()

            ' The bar goes back to zero once loading and totalling are done.
            ProgressBarMenu.Value = 0
            ProgressBarMenu.Refresh()

            Me.Cursor = Cursors.Default
            GrigliaSpostamento.ClearSelection()

            MsgBox("Inserimento articoli eseguito!", MsgBoxStyle.Information)

        End If

    End Sub

    Private Sub QtaProposta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtaProposta.KeyPress
        Dim KeyAsc As Short = CShort(Asc(e.KeyChar))
        ' Character codes 46 and 44 are the period and the comma. A typed period becomes a comma
        ' before it reaches the box, so the numeric keypad dot enters a comma.
        If KeyAsc = 46 Then
            e.KeyChar = ChrW(44)
        End If
    End Sub

    Private Sub QtaProposta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaProposta.LostFocus
        ' Values outside the range from just above 0 to 100000 reset to 1, formatted with
        ' g_DecimaliQta decimals. For example, "0" or "250000" become 1, while "50" is kept as
        ' typed and not reformatted.
        If ConvertiInNumero(QtaProposta.Text) <= 0 Or ConvertiInNumero(QtaProposta.Text) > 100000 Then
            QtaProposta.Text = FormatNumber(ConvertiInNumero("1"), g_DecimaliQta)
        End If
    End Sub

    Private Sub QtaProposta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtaProposta.GotFocus
        ' Selecting the whole text on focus lets the user overwrite the value by typing.
        QtaProposta.SelectAll()
    End Sub

    Private Sub AbilitaArticoliConQtaMaggioreDi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbilitaArticoliConQtaMaggioreDi.CheckedChanged
        ' The threshold box is editable only while its checkbox is ticked, and the query reads it
        ' only in that case.
        ArticoliConQtaMaggioreDi.Enabled = AbilitaArticoliConQtaMaggioreDi.Checked
    End Sub

    Private Sub ArticoliConQtaMaggioreDi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArticoliConQtaMaggioreDi.GotFocus
        ArticoliConQtaMaggioreDi.SelectAll()
    End Sub

    Private Sub ArticoliConQtaMaggioreDi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ArticoliConQtaMaggioreDi.KeyPress
        Dim KeyAsc As Short = CShort(Asc(e.KeyChar))
        If KeyAsc = 46 Then
            e.KeyChar = ChrW(44)
        End If
    End Sub

    Private Sub ArticoliConQtaMaggioreDi_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArticoliConQtaMaggioreDi.LostFocus
        ' Any text is normalised to a number with g_DecimaliQta decimals, so the value the query
        ' later reads through ConvertiInNumero matches what is shown.
        ArticoliConQtaMaggioreDi.Text = FormatNumber(ConvertiInNumero(ArticoliConQtaMaggioreDi.Text), g_DecimaliQta)
    End Sub

    Private Sub InserisciQtaManuale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciQtaManuale.CheckedChanged
        ' QtaProposta is enabled only while InserisciQtaManuale is checked.
        If InserisciQtaManuale.Checked Then
            QtaProposta.Enabled = True
        Else
            QtaProposta.Enabled = False
        End If
    End Sub

    Private Sub InserisciGiacenzaArticolo_CheckedChanged(sender As Object, e As EventArgs) Handles InserisciGiacenzaArticolo.CheckedChanged
        ' This handler applies the same rule on InserisciQtaManuale, so the box's state follows
        ' that checkbox whichever of the two changed.
        If InserisciQtaManuale.Checked Then
            QtaProposta.Enabled = True
        Else
            QtaProposta.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' On its first tick the timer clears the bar and stops itself, so it fires once per start.
    ''' </summary>
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        TimerProgressBarEsportazione.Enabled = False
    End Sub

    Private Sub CancellaSpostamentoArticoli_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaSpostamentoArticoli.EnabledChanged
        ' Image 1 with black text marks the enabled button, and image 0 with white text the
        ' disabled one.
        If CancellaSpostamentoArticoli.Enabled Then
            CancellaSpostamentoArticoli.Image = ImmagineCancella1.Image
            CancellaSpostamentoArticoli.ForeColor = System.Drawing.Color.Black
        Else
            CancellaSpostamentoArticoli.Image = ImmagineCancella0.Image
            CancellaSpostamentoArticoli.ForeColor = System.Drawing.Color.White
        End If
    End Sub

    Private Sub StampaSpostamentoArticoli_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSpostamentoArticoli.EnabledChanged
        ' The print button follows the same image and colour swap as the delete button.
        If StampaSpostamentoArticoli.Enabled Then
            StampaSpostamentoArticoli.Image = ImmagineStampa1.Image
            StampaSpostamentoArticoli.ForeColor = System.Drawing.Color.Black
        Else
            StampaSpostamentoArticoli.Image = ImmagineStampa0.Image
            StampaSpostamentoArticoli.ForeColor = System.Drawing.Color.White
        End If
    End Sub

    ''' <summary>
    ''' LabelCampo1 is a hint laid over the box. Clicking it hides the hint and moves the focus into
    ''' the box.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub

    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        ' Existing text is selected on entry so that typing replaces it.
        If Not Campo1.Text = "" Then
            Campo1.SelectAll()
        End If
    End Sub

    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus
        ' The hint comes back only when the box is left empty.
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    Private Sub Campo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        ' This covers text that changes while the box is not focused, for example when code clears
        ' it. While the box is focused, the hint stays hidden.
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Campo2 and its hint label follow the same show and hide rules as Campo1.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub

    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Not Campo2.Text = "" Then
            Campo2.SelectAll()
        End If
    End Sub

    Private Sub Campo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub Campo2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged
        ' As with Campo1, clearing Campo2 while unfocused brings its hint back.
        If Campo2.Text = "" And Campo2.Focused = False Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Campo3 repeats the hint-label pattern of Campo1.
    ''' </summary>
    Private Sub LabelCampo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        If Not Campo3.Text = "" Then
            Campo3.SelectAll()
        End If
    End Sub

    Private Sub Campo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus
        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub Campo3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged
        ' Clearing Campo3 while unfocused brings its hint back.
        If Campo3.Text = "" And Campo3.Focused = False Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Campo4 repeats the hint-label pattern of Campo1.
    ''' </summary>
    Private Sub LabelCampo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Not Campo4.Text = "" Then
            Campo4.SelectAll()
        End If
    End Sub

    Private Sub Campo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus
        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub Campo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged
        ' Clearing Campo4 while unfocused brings its hint back.
        If Campo4.Text = "" And Campo4.Focused = False Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

End Class
