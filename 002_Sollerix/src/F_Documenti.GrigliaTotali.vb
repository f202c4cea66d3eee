' Builds and refreshes the two totals grids under the document lines of F_Documenti, and handles
' the print preview and the insertion of calculated rows. The quantity totals are rebuilt from the
' Righe grid by grouping rows on the unit in column 2 and summing column 3. The amounts grid
' copies the imponibile, IVA, document total and net-to-pay text boxes, which are computed
' elsewhere. The preview toggle first saves a modified document, then runs the report chosen by
' FormatoStampa into Viewer1. Calculated rows are inserted at the current row through
' InserisciRigaCalcolata2, may be flagged for withholding, and are followed by CalcolaTotali.
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the quantity totals grid to an empty, unbound state and then recreates its two
    ''' columns: the unit, and a bold, fill-width total. When Righe has only one row, the method
    ''' returns early and leaves the grid with no columns, so CalcolaTotaliQuantita has nothing to
    ''' fill.
    ''' </summary>
    Public Sub DimensionaGrigliaTotaliQuantita()

        GrigliaTotaliQuantita.DataSource = Nothing
        GrigliaTotaliQuantita.RowCount = 1
        GrigliaTotaliQuantita.ColumnCount = 0
        GrigliaTotaliQuantita.Refresh()

        If Righe.RowCount = 1 Then Exit Sub

        Dim UM As New DataGridViewTextBoxColumn
        UM.HeaderText = "UM"
        UM.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        UM.Width = 109
        Dim Totale As New DataGridViewTextBoxColumn
        Totale.HeaderText = "Totale"
        Totale.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Totale.DefaultCellStyle.BackColor = Color.WhiteSmoke
        Totale.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Totale.Width = 81
        Totale.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GrigliaTotaliQuantita.Columns.Insert(0, UM)
        GrigliaTotaliQuantita.Columns.Insert(1, Totale)
        ' Both columns are made non-sortable, so a header click cannot reorder the unit rows.
        For I As Integer = 0 To 1
            GrigliaTotaliQuantita.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    ''' <summary>
    ''' Refreshes both totals grids: first the quantity totals from Righe, then the amounts grid
    ''' from the total text boxes.
    ''' </summary>
    Public Sub AggiornaGrigliaTotali()

        CalcolaTotaliQuantita()
        CompilaGrigliaTotali()

    End Sub
    ''' <summary>
    ''' Rebuilds one row per distinct unit found in Righe column 2, each holding the sum of column 3
    ''' for that unit. A unit whose sum is zero gets no row. For example, the rows (PZ, 2), (KG,
    ''' 1.5) and (PZ, 3) give PZ = 5 and KG = 1.5. Rows with a blank unit are grouped under the
    ''' empty string.
    ''' </summary>
    Public Sub CalcolaTotaliQuantita()

        GrigliaTotaliQuantita.RowCount = 0
        ' With one column or fewer there are no unit or quantity cells to read, so the grid is
        ' left empty.
        If Righe.ColumnCount <= 1 Then Exit Sub
        Dim TrovaUnitàMisuraGriglia As Boolean = False
        For y As Integer = 0 To Righe.RowCount - 1

            Dim UnitàMisuraQuantitàRighe As String = Righe.Rows(y).Cells(2).FormattedValue
            Dim TotaleQuantita As Double = 0
            ' Checks whether this unit already has a totals row, so each unit is summed only once.
            For X As Integer = 0 To GrigliaTotaliQuantita.RowCount - 1
                If GrigliaTotaliQuantita.Rows(X).Cells(0).Value = UnitàMisuraQuantitàRighe Then
                    TrovaUnitàMisuraGriglia = True
                    Exit For
                End If
            Next
            If Not TrovaUnitàMisuraGriglia Then
                ' A row is added before the sum is known and is removed again below if the total
                ' comes out zero. Such a unit is re-examined and re-summed whenever it appears on
                ' a later Righe row.
                GrigliaTotaliQuantita.Rows.Add(1)
                GrigliaTotaliQuantita.Rows(GrigliaTotaliQuantita.RowCount - 1).Cells(0).Value = UnitàMisuraQuantitàRighe
                ' Scans every Righe row, not only those after y, so the first time a unit appears
                ' its full total is computed in one pass.
                For X As Integer = 0 To Righe.RowCount - 1
                    If Righe.Rows(X).Cells(2).FormattedValue = UnitàMisuraQuantitàRighe Then
                        TotaleQuantita = TotaleQuantita + ConvertiInNumero(Righe.Rows(X).Cells(3).FormattedValue)
                    End If
                Next
                If TotaleQuantita <> 0 Then
                    GrigliaTotaliQuantita.Rows(GrigliaTotaliQuantita.RowCount - 1).Cells(0).Value = UnitàMisuraQuantitàRighe
                    ' The total is formatted with DecimaliQtaDocumento decimals.
                    GrigliaTotaliQuantita.Rows(GrigliaTotaliQuantita.RowCount - 1).Cells(1).Value = FormatNumber(TotaleQuantita, DecimaliQtaDocumento)
                Else
                    GrigliaTotaliQuantita.Rows.RemoveAt(GrigliaTotaliQuantita.RowCount - 1)
                End If
            End If
            ' The found flag is reset for each Righe row, because it is set only inside the search
            ' loop.
            TrovaUnitàMisuraGriglia = False
        Next
        GrigliaTotaliQuantita.Visible = True
        GrigliaTotaliQuantita.ClearSelection()

    End Sub
    ''' <summary>
    ''' Fills the amounts grid, which is expected to already have at least three rows: Imponibile,
    ''' Iva and Totale documento. A fourth row, Netto da pagare, is added or removed as needed.
    ''' </summary>
    Public Sub CompilaGrigliaTotali()

        If GrigliaTotaliImporti.ColumnCount = 0 Then Exit Sub
        ' The net row is added only when the grid has exactly three rows and either the net amount
        ' is non-zero or the net discount is enabled. It is removed only when all three opposite
        ' conditions hold. Any other row count is left as it is.
        If (ConvertiInNumero(NettoDaPagare.Text) <> 0 Or AbilitaScontoNettoDaPagare.Checked) And GrigliaTotaliImporti.RowCount = 3 Then
            GrigliaTotaliImporti.Rows.Add(1)
        ElseIf ConvertiInNumero(NettoDaPagare.Text) = 0 And GrigliaTotaliImporti.RowCount = 4 And Not AbilitaScontoNettoDaPagare.Checked Then
            GrigliaTotaliImporti.Rows.RemoveAt(3)
        End If

        GrigliaTotaliImporti.Rows(0).Cells(0).Value = "Imponibile:"
        GrigliaTotaliImporti.Rows(0).Cells(1).Value = TotaleImponibile.Text
        GrigliaTotaliImporti.Rows(1).Cells(0).Value = "Iva:"
        GrigliaTotaliImporti.Rows(1).Cells(1).Value = TotaleIva.Text
        GrigliaTotaliImporti.Rows(2).Cells(0).Value = "Totale documento:"
        GrigliaTotaliImporti.Rows(2).Cells(1).Value = TotaleDocumento.Text
        ' Whichever row is last carries the emphasis. With a net row, the document total turns
        ' regular on white and the net total becomes bold on WhiteSmoke. Without it, the document
        ' total is bold on WhiteSmoke.
        If GrigliaTotaliImporti.RowCount = 4 Then
            GrigliaTotaliImporti.Item(1, 2).Style.Font = New Font("Arial", 9, FontStyle.Regular)
            GrigliaTotaliImporti.Item(1, 2).Style.BackColor = Color.White
        Else
            GrigliaTotaliImporti.Item(1, 2).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            GrigliaTotaliImporti.Item(1, 2).Style.BackColor = Color.WhiteSmoke
        End If
        If GrigliaTotaliImporti.RowCount = 4 Then
            GrigliaTotaliImporti.Rows(3).Cells(0).Value = "Netto da pagare:"
            GrigliaTotaliImporti.Rows(3).Cells(1).Value = NettoDaPagare.Text
            GrigliaTotaliImporti.Item(1, 3).Style.Font = New Font("Arial", 9, FontStyle.Bold)
            GrigliaTotaliImporti.Item(1, 3).Style.BackColor = Color.WhiteSmoke
        End If

        GrigliaTotaliImporti.ClearSelection()

    End Sub
    ''' <summary>
    ''' Toggles the preview check by hand on mouse up. Each change raises CheckedChanged, which
    ''' builds or hides the preview. The close link is shown, and brought above the viewer, only
    ''' while the preview is on.
    ''' </summary>
    Private Sub VisualizzaAnteprima_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaAnteprima.MouseUp

        If VisualizzaAnteprima.Checked Then
            VisualizzaAnteprima.Checked = False
            LinkLabelChiudiAnteprimaDocumento.Visible = False
        Else
            VisualizzaAnteprima.Checked = True
            LinkLabelChiudiAnteprimaDocumento.Visible = True
            LinkLabelChiudiAnteprimaDocumento.BringToFront()
        End If

    End Sub

    Private Sub VisualizzaAnteprima_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaAnteprima.CheckedChanged

        ' Failing statements are skipped; a failed save or report run is reported and ends the
        ' preview.
        On Error Resume Next

        ' The save prompt is shown on every Checked change, including when the preview is being
        ' turned off. Cancel leaves the preview unchanged.
        If Modificato Then
            If MsgBox("Attenzione, il documento è stato modificato, salvarlo prima di stampare!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
            ' The flag is raised only for the duration of the save call. Because errors resume,
            ' Err.Number is checked right after the call to detect a failed save.
            NoMSGConfermaOperazione = True
            SalvaDocumento_Click("", AcceptButton)
            NoMSGConfermaOperazione = False
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        ' When g_Attivato is False and the document counter exceeds NumColPrezzoTotale, the
        ' license form is closed and then reopened modally instead of producing the preview.
        If g_NumeroDocumentiCreatiTMP > NumColPrezzoTotale And g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The previous document is detached, so a failed or unmatched report run does not leave an
        ' old preview on screen.
        Viewer1.Document = Nothing

        ' Only toolbar tools 0 to 14, 20, 21 and 23 are hidden. All other tools keep their
        ' visibility.
        Viewer1.Toolbar.Tools(0).Visible = False
        Viewer1.Toolbar.Tools(1).Visible = False
        Viewer1.Toolbar.Tools(2).Visible = False
        Viewer1.Toolbar.Tools(3).Visible = False
        Viewer1.Toolbar.Tools(4).Visible = False
        Viewer1.Toolbar.Tools(5).Visible = False
        Viewer1.Toolbar.Tools(6).Visible = False
        Viewer1.Toolbar.Tools(7).Visible = False
        Viewer1.Toolbar.Tools(8).Visible = False
        Viewer1.Toolbar.Tools(9).Visible = False

        Viewer1.Toolbar.Tools(10).Visible = False
        Viewer1.Toolbar.Tools(11).Visible = False
        Viewer1.Toolbar.Tools(12).Visible = False
        Viewer1.Toolbar.Tools(13).Visible = False
        Viewer1.Toolbar.Tools(14).Visible = False
        Viewer1.Toolbar.Tools(20).Visible = False
        Viewer1.Toolbar.Tools(21).Visible = False
        Viewer1.Toolbar.Tools(23).Visible = False

        If VisualizzaAnteprima.Checked = True Then

            ' Clears any error left by the earlier statements, so that only a failure while
            ' running the report is reported below.
            Err.Clear()
            ' A FormatoStampa text that matches none of the cases runs no report, and the viewer
            ' is shown with no document.
            Select Case FormatoStampa.Text

                Case "A4 - Completo"

                    ' Both branches run StampaDocumento. Only the g_ReportStampa value set before
                    ' Run differs.
                    If Not ModelloX.Checked Then
                        g_ReportStampa = "StampaDocumento"
                        Dim objReport As New StampaDocumento
                        objReport.Run()
                        Viewer1.Document = objReport.Document
                    Else
                        g_ReportStampa = "StampaSemplificato"
                        Dim objReport As New StampaDocumento
                        objReport.Run()
                        Viewer1.Document = objReport.Document
                    End If

                Case "A5 - Semplificato doppio"

                    g_ReportStampa = "StampaDocumentoA5Doppio"
                    Dim objReport As New StampaDocumentoA5Doppio
                    objReport.Run()
                    Viewer1.Document = objReport.Document

                Case "A5 - Semplificato"

                    g_ReportStampa = "StampaDocumentoA5Singolo"
                    Dim objReport As New StampaDocumentoA5Singolo
                    objReport.Run()
                    Viewer1.Document = objReport.Document

            End Select

            If Err.Number <> 0 Then
                Me.Cursor = Cursors.Default
                Viewer1.Visible = False
                MsgBox(Err.Description, MsgBoxStyle.Critical)
                Exit Sub
            End If

            Viewer1.Location = New Point(4, 272)
            ' The size follows the form: the width is Me.Width - 229 and the height is Me.Height -
            ' 334. A 1280 x 725 form, for example, gives a 1051 x 391 viewer. Anchoring on all
            ' sides then keeps it resizing with the form.
            Viewer1.Size = New Size(Me.Width - 1280 + 1051, Me.Height - 725 + 391)
            Viewer1.Anchor = AnchorStyles.Top + AnchorStyles.Bottom + AnchorStyles.Left + AnchorStyles.Right
            Viewer1.BringToFront()
            Viewer1.Visible = True

        Else
            Viewer1.Visible = False

        End If

        Me.Cursor = Cursors.Default
        Viewer1.Focus()

        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Inserts the calculated row chosen in AggiungiRigaCalcolataTMP at RigaAttuale after asking
    ''' for confirmation. The "Inserisci macro ..." choice inserts Rivalsa INPS, Contributo cassa or
    ''' both, depending on the macro flags, and can switch on withholding for the affected rows. The
    ''' document is then recalculated and marked as modified.
    ''' </summary>
    Public Sub InserisciRigaCalcolata(ByVal AggiungiRigaCalcolataTMP As String)

        Dim NumeroRigheINPS As Integer

        Dim AggiungiRiga As Integer

        Dim NomeRigaCalcolata As String = ""

        If AggiungiRigaCalcolataTMP = "" Then Exit Sub

        If AggiungiRigaCalcolataTMP = "Inserisci macro ..." And Not g_AbilitaMacro Then
            MsgBox("Macro non abilitata. Per abilitare la macro relativa alle righe calcolate consultare l'apposita sezione (""File"" -> ""Configurazioni"" -> ""Parametri"")", MsgBoxStyle.Critical)
            Righe.ClearSelection()
            ' The cursor is returned to the first cell of the last Righe row, as on every exit
            ' that inserts nothing.
            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
            Righe.Focus()
            Exit Sub
        End If
        ' When macros are enabled but neither the INPS nor the cassa macro flag is set, choosing
        ' the macro exits silently.
        If g_AbilitaMacro And AggiungiRigaCalcolataTMP = "Inserisci macro ..." Then If Not g_InserisciCassaMacro And Not g_InserisciINPSMacro Then Exit Sub

        Dim AggiungiRigheOk As Boolean
        ' When the cursor is on row 0 and Righe has a single row, a row is added now so there is
        ' something to select. AggiungiRigheOk False records that this row must be removed if the
        ' user declines. Otherwise no row exists yet, and one is inserted only after a Yes.
        If RigaAttuale = 0 And Righe.RowCount = 1 Then
            Righe.Rows.Add()
            AggiungiRiga = 0
            AggiungiRigheOk = False
        Else
            AggiungiRiga = RigaAttuale
            AggiungiRigheOk = True
        End If

        Righe.Rows(AggiungiRiga).Selected = True

        Select Case AggiungiRigaCalcolataTMP

            Case "Rivalsa INPS"
                NomeRigaCalcolata = "Rivalsa INPS"
            Case "Contributo cassa"
                NomeRigaCalcolata = "Contributo Cassa Previdenziale"
            Case "Inserisci macro ..."
                NomeRigaCalcolata = "Macro"

        End Select

        ' An option other than the three handled leaves NomeRigaCalcolata empty, and the prompt
        ' shows empty quotes.
        If MsgBox("Inserire la riga calcolata: """ & NomeRigaCalcolata & """ al documento?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            If Not AggiungiRigheOk Then Righe.Rows.RemoveAt(AggiungiRiga)
            Righe.ClearSelection()
            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
            Righe.Focus()
            Exit Sub
        End If

        ' Inserting at AggiungiRiga pushes the existing current row down, so the calculated row
        ' lands above it.
        If AggiungiRigheOk Then Righe.Rows.Insert(AggiungiRiga, 1)

        If AggiungiRigaCalcolataTMP <> "Inserisci macro ..." Then

            InserisciRigaCalcolata2(AggiungiRiga, False, "", AggiungiRigaCalcolataTMP)

        Else

            ' The first two cases are mutually exclusive, and NumeroRigheINPS records the index of
            ' the last calculated row written. When neither flag is set, the earlier check has
            ' already exited.
            If g_InserisciINPSMacro And Not g_InserisciCassaMacro Then
                InserisciRigaCalcolata2(AggiungiRiga, True, "#RI", "Rivalsa INPS")
                NumeroRigheINPS = AggiungiRiga
                Application.DoEvents()
            End If

            If Not g_InserisciINPSMacro And g_InserisciCassaMacro Then
                InserisciRigaCalcolata2(AggiungiRiga, True, "#CC", "Contributo cassa")
                NumeroRigheINPS = AggiungiRiga
                Application.DoEvents()
            End If

            ' With both flags set, INPS is written at AggiungiRiga and a new row is inserted right
            ' after it for the cassa row. For example, with AggiungiRiga = 4, INPS goes to row 4,
            ' cassa to row 5, and NumeroRigheINPS = 5.
            If g_InserisciINPSMacro And g_InserisciCassaMacro Then
                InserisciRigaCalcolata2(AggiungiRiga, True, "#RI", "Rivalsa INPS")
                Application.DoEvents()
                Righe.Rows.Insert(AggiungiRiga + 1, 1)
                InserisciRigaCalcolata2(AggiungiRiga + 1, True, "#CC", "Contributo cassa")
                NumeroRigheINPS = AggiungiRiga + 1
                Application.DoEvents()
            End If

            If g_ApplicaRitenutaATutteLeRigheMacro Or g_AbilitaRitenutaCassaMacro Or g_AbilitaRitenutaMacroINPS Then

                AbilitaRitenuta.Checked = True
                ' An empty or zero withholding percentage takes the proposed default. When there
                ' is no default, the field is blanked and turned red to demand input.
                If ConvertiInNumero(PercentualeRitenuta.Text) = 0 Then
                    If g_RitenutaAccontoProposta <> 0 Then
                        PercentualeRitenuta.Text = g_RitenutaAccontoProposta
                    Else
                        PercentualeRitenuta.Text = ""
                        PercentualeRitenuta.BackColor = Color.Red
                    End If
                Else
                    PercentualeRitenuta.BackColor = Color.White
                End If
                ' The calculation base percentage falls back to the proposed value, or to 100 when
                ' no proposal is set.
                If ConvertiInNumero(PercentualeCalcoloRitenuta.Text) = 0 Then
                    If g_PercentualeCalcoloRitenutaProposta <> 0 Then
                        PercentualeCalcoloRitenuta.Text = g_PercentualeCalcoloRitenutaProposta
                    Else
                        PercentualeCalcoloRitenuta.Text = "100"
                    End If
                Else
                    PercentualeCalcoloRitenuta.BackColor = Color.White
                End If

                Application.DoEvents()

                ' Only rows from the top down to the last inserted calculated row are scanned. A
                ' row is flagged for withholding only if both columns 3 and 4 are non-zero. Plain
                ' rows follow g_ApplicaRitenutaATutteLeRigheMacro, and #RI and #CC rows follow
                ' their own flags, matched without regard to case.
                For X As Integer = 0 To NumeroRigheINPS

                    If ConvertiInNumero(Righe.Rows(X).Cells(3).Value) <> 0 And ConvertiInNumero(Righe.Rows(X).Cells(4).Value) <> 0 Then
                        If UCase(Righe.Rows(X).Cells(0).FormattedValue) <> "#RI" And UCase(Righe.Rows(X).Cells(0).FormattedValue) <> "#CC" Then
                            If g_ApplicaRitenutaATutteLeRigheMacro Then
                                Righe.Rows(X).Cells(NumColRitenuta).Value = True
                            End If
                        Else
                            If g_AbilitaRitenutaCassaMacro And UCase(Righe.Rows(X).Cells(0).FormattedValue) = "#CC" Then
                                Righe.Rows(X).Cells(NumColRitenuta).Value = True
                            End If
                            If g_AbilitaRitenutaMacroINPS And UCase(Righe.Rows(X).Cells(0).FormattedValue) = "#RI" Then
                                Righe.Rows(X).Cells(NumColRitenuta).Value = True
                            End If
                        End If
                    End If

                Next

                CalcolaTotali()

            End If

        End If

        Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
        Righe.Focus()

        ' Totals are recomputed on every insertion path, after the withholding step has possibly
        ' recomputed them already.
        CalcolaTotali()

        Modificato = True

    End Sub

End Class
