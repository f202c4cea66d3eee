Imports System.Data.OleDb
Imports System.Drawing.Drawing2D


Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any edit of the reorder quantity sets the form-level Modificato flag. The price radios and
    ''' images further down set the same change marker on MouseUp.
    ''' </summary>
    Private Sub QuantitaRiordino_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantitaRiordino.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Same change marking for the minimum stock field. Text written by code also raises
    ''' TextChanged, so loading a value here sets Modificato too.
    ''' </summary>
    Private Sub ScortaMinima_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScortaMinima.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Asc gives the character code of the typed key, and 46 is the period. A period typed into the
    ''' reorder quantity is therefore swapped for a comma before the TextBox inserts it, so typing
    ''' 2.5 leaves 2,5 in the box. Other keys, letters included, pass through untouched.
    ''' </summary>
    Private Sub QuantitaRiordino_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantitaRiordino.KeyPress
        Dim Tasto As Short

        Tasto = Asc(e.KeyChar)

        ' Separatore decimale.
        If Tasto = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    ''' <summary>
    ''' Same period-to-comma swap as the reorder quantity handler, applied to the minimum stock
    ''' field. Only KeyPress is handled, so pasted text is not converted.
    ''' </summary>
    Private Sub ScortaMinima_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScortaMinima.KeyPress
        Dim Tasto As Short

        Tasto = Asc(e.KeyChar)

        ' Separatore decimale.
        If Tasto = 46 Then
            e.KeyChar = ","c
        End If
    End Sub

    ''' <summary>
    ''' Selecting either type radio unchecks the other, so CheckedChanged runs for both and
    ''' ColoraTipologiaArticolo executes twice per switch. The second run gives the same result
    ''' because it reads only the current Checked states.
    ''' </summary>
    Private Sub ArticoloComposto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArticoloComposto.CheckedChanged
        ' After the first change of type, both radios leave the tab order, so keyboard focus no
        ' longer steps onto the type choice.
        Articolo.TabStop = False
        ArticoloComposto.TabStop = False
        ColoraTipologiaArticolo()
    End Sub

    ''' <summary>
    ''' Mirror of the composite handler. Both must keep the same steps, because either one may be
    ''' the last to fire during a switch.
    ''' </summary>
    Private Sub Articolo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Articolo.CheckedChanged
        Articolo.TabStop = False
        ArticoloComposto.TabStop = False
        ColoraTipologiaArticolo()
    End Sub

    ''' <summary>
    ''' Paints the chosen type in maroon and the other in dark gray, then refreshes what the type
    ''' allows through AbilitaArticoloComposto. When GroupBoxTipologiaArticolo is disabled the
    ''' method returns at once, so neither the colors nor the enabled states are updated on that
    ''' path.
    ''' </summary>
    Sub ColoraTipologiaArticolo()
        If GroupBoxTipologiaArticolo.Enabled = False Then
            Exit Sub
        End If

        ' The two checks are independent. With neither radio checked the colors stay as they were,
        ' yet AbilitaArticoloComposto still runs.
        If Articolo.Checked = True Then
            Articolo.ForeColor = Color.Maroon
            ArticoloComposto.ForeColor = Color.FromArgb(64, 64, 64)
        End If
        If ArticoloComposto.Checked = True Then
            Articolo.ForeColor = Color.FromArgb(64, 64, 64)
            ArticoloComposto.ForeColor = Color.Maroon
        End If

        AbilitaArticoloComposto()
    End Sub

    ''' <summary>
    ''' Sets which controls are usable from two inputs: whether the article already exists (non-zero
    ''' Indice), and which type and sub-type are checked. An existing article has its type locked
    ''' and shown as a quoted label, with a KIT or production suffix for composites. A new one keeps
    ''' the radios editable. In both cases the bill of materials button follows the type, and
    ''' Produci ends up enabled just for a composite production article.
    ''' </summary>
    Sub AbilitaArticoloComposto()
        ' Val reads the leading number of the text, so an empty or non-numeric Indice gives 0 and
        ' is treated as a new article; "15" gives 15 and locks the type. DistintaBase_Click and
        ' Produci_Click use the same zero test to refuse their actions.
        If Not Val(Indice.Text) = 0 Then
            PanelKitProduzione.Enabled = False

            ' Once the article is saved, its type and KIT/production sub-type cannot be switched
            ' from this form. The summary panel made visible below stands in for the radios.
            Articolo.Enabled = False
            ArticoloComposto.Enabled = False
            If Articolo.Checked = True Then
                ' Chr(34) is the double quote, so the label reads "Articolo" with the quotes
                ' included.
                LabelTipologiaArticolo.Text = Chr(34) & "Articolo" & Chr(34)
                LabelKITProduzione.Visible = False
            Else
                LabelTipologiaArticolo.Text = Chr(34) & "Articolo Composto" & Chr(34)
                ' The sub-type suffix is read from ArticoloCompostoKit alone. When it is unchecked
                ' the label shows (Produzione), whatever the state of ArticoloCompostoProduzione.
                If ArticoloCompostoKit.Checked = True Then
                    LabelKITProduzione.Text = "(KIT)"
                Else
                    LabelKITProduzione.Text = "(Produzione)"
                End If
                LabelKITProduzione.Visible = True
            End If
            PanelTipologiaArticolo.Visible = True
            If Articolo.Checked = True Then
                DistintaBase.Enabled = False
            Else
                DistintaBase.Enabled = True
            End If
        Else
            ' For a new article the summary panel is hidden and the radios stay live. The
            ' KIT/production panel and the bill of materials button open up just when the
            ' composite type is chosen.
            PanelTipologiaArticolo.Visible = False
            Articolo.Enabled = True
            ArticoloComposto.Enabled = True
            If Articolo.Checked = True Then
                PanelKitProduzione.Enabled = False
                DistintaBase.Enabled = False
            Else
                PanelKitProduzione.Enabled = True
                DistintaBase.Enabled = True
            End If
        End If

        Produci.Enabled = False
        ' Production needs both conditions. A composite KIT article or a simple article leaves
        ' Produci disabled, even though Articolo_MouseUp leaves ArticoloCompostoProduzione checked
        ' for simple articles.
        If (ArticoloCompostoProduzione.Checked = True) And (ArticoloComposto.Checked = True) Then
            Produci.Enabled = True
        Else
            Produci.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the bill of materials editor for the current article. The index is handed over through
    ''' the global g_IndiceArticolo, set before ShowDialog so it is in place when the modal editor
    ''' opens. This method resumes only after the editor closes.
    ''' </summary>
    Private Sub DistintaBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DistintaBase.Click
        If Val(Indice.Text) = 0 Then
            MsgBox("Attenzione, l'articolo deve essere creato prima di poter definire la distinta base!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Val yields a Double and CLng rounds it to a Long, so an Indice of "42" becomes 42.
        g_IndiceArticolo = CLng(Val(Indice.Text))
        F_DistintaBase.ShowDialog()
        F_SchedaArticolo_Activated(Me, EventArgs.Empty) ' Mono raises no Activated when the dialog closes
    End Sub

    ''' <summary>
    ''' For KIT articles the stock-related group boxes and the second tab of TabControl3 are hidden
    ''' and the movements button is disabled; other composites get them back. The test reads
    ''' ArticoloCompostoKit.Checked rather than the sender, so when the pair switches and both
    ''' handlers fire, the final layout matches the radio that ends up checked.
    ''' </summary>
    Private Sub ArticoloCompostoKit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArticoloCompostoKit.CheckedChanged
        If ArticoloCompostoKit.Checked = True Then
            Movimenti.Enabled = False
            NascondiVisualizzaGroupBoxPerArticoloKIT("Nascondi")
        Else
            Movimenti.Enabled = True
            NascondiVisualizzaGroupBoxPerArticoloKIT("Visualizza")
        End If

        ArticoloCompostoKit.TabStop = False
        ArticoloCompostoProduzione.TabStop = False

        AbilitaArticoloComposto()
    End Sub

    ''' <summary>
    ''' Same body as the KIT handler, so a click on either radio yields the same layout whichever
    ''' CheckedChanged fires last.
    ''' </summary>
    Private Sub ArticoloCompostoProduzione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArticoloCompostoProduzione.CheckedChanged
        If ArticoloCompostoKit.Checked = True Then
            Movimenti.Enabled = False
            NascondiVisualizzaGroupBoxPerArticoloKIT("Nascondi")
        Else
            Movimenti.Enabled = True
            NascondiVisualizzaGroupBoxPerArticoloKIT("Visualizza")
        End If

        ArticoloCompostoKit.TabStop = False
        ArticoloCompostoProduzione.TabStop = False

        AbilitaArticoloComposto()
    End Sub

    ''' <summary>
    ''' Shows or hides a fixed set of group boxes, the Fornitore combo, PanelInTuttiIMagazzini and
    ''' TabPage2 of TabControl3 in one go. The argument must be exactly "Nascondi" or "Visualizza";
    ''' any other string changes nothing. A control added to one list needs adding to the other to
    ''' keep hide and show symmetric.
    ''' </summary>
    Sub NascondiVisualizzaGroupBoxPerArticoloKIT(ByVal CosaFare As String)
        Select Case CosaFare
            Case "Nascondi"
                GroupBoxCampiRinominabili.Visible = False
                GroupBoxFornitori.Visible = False
                GroupBox2.Visible = False
                GroupBox3.Visible = False
                GroupBox4.Visible = False
                GroupBox5.Visible = False
                GroupBoxSeriali.Visible = False
                Fornitore.Visible = False
                GroupBoxMagazzini.Visible = False
                PanelInTuttiIMagazzini.Visible = False
                GroupBoxCodiciFatturaPA.Visible = False
                GroupBoxUltimiPrezzi.Visible = False
                GroupBoxLotti.Visible = False
                GroupBox12.Visible = False
                GroupBoxImmagine.Visible = False
                GroupBoxOpzioni.Visible = False
                GroupBoxCampoCalcolato.Visible = False
                ' The Contains checks make repeated calls harmless. Hiding twice does not try to
                ' remove an absent page, and showing twice does not insert TabPage2 a second time.
                If TabControl3.TabPages.Contains(TabPage2) Then
                    TabControl3.TabPages.Remove(TabPage2)
                End If
            Case "Visualizza"
                GroupBoxCampiRinominabili.Visible = True
                GroupBoxFornitori.Visible = True
                GroupBox2.Visible = True
                GroupBox3.Visible = True
                GroupBox4.Visible = True
                GroupBox5.Visible = True
                GroupBoxSeriali.Visible = True
                Fornitore.Visible = True
                GroupBoxMagazzini.Visible = True
                PanelInTuttiIMagazzini.Visible = True
                GroupBoxCodiciFatturaPA.Visible = True
                GroupBoxUltimiPrezzi.Visible = True
                GroupBoxLotti.Visible = True
                GroupBox12.Visible = True
                GroupBoxImmagine.Visible = True
                GroupBoxOpzioni.Visible = True
                GroupBoxCampoCalcolato.Visible = True
                ' Insert at index 1 returns the page as the second tab rather than appending it at
                ' the end.
                If TabControl3.TabPages.Contains(TabPage2) = False Then
                    TabControl3.TabPages.Insert(1, TabPage2)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens a new production sheet for this article after three checks in order: the article must
    ''' be saved, it must have a bill of materials, and the user must confirm. Any visible
    ''' production sheet is closed first and g_IndiceSchedaProduzione reset to 0. The sheet is then
    ''' shown and prefilled with today's date and this article's code.
    ''' </summary>
    Private Sub Produci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Produci.Click
        If Val(Indice.Text) = 0 Then
            MsgBox("Attenzione, l'articolo deve essere creato prima di poter creare una scheda produzione!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The bill of materials lookup goes by the article code in Codice, not by Indice as the
        ' saved-article check above does.
        If EsistenzaDistintaBaseArticolo(Codice.Text) = False Then
            MsgBox("Attenzione, all'articolo non è associata alcuna distinta base, impossibile creare la scheda produzione!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If MsgBox("Creare una scheda produzione per l'articolo: " & Codice.Text & " - " & Descrizione.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The global index is reset only when a sheet was visible. If none was open,
        ' g_IndiceSchedaProduzione keeps its current value into the Show below.
        If F_SchedaProduzione.Visible Then
            F_SchedaProduzione.Close()
            g_IndiceSchedaProduzione = 0
        End If

        ' Alcune volte l'altra non faceva il refresh della griglia Prodotti Finiti.
        Application.DoEvents()

        ' Show comes before the field writes so the form is loaded when they land.
        ' AggiornaArticoloDaProdurre_Click is then called directly to load the article from the
        ' code just set. Modificato is cleared last, so these programmatic writes leave the sheet
        ' with no pending changes.
        F_SchedaProduzione.Show()
        F_SchedaProduzione.DataRiferimento.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)
        F_SchedaProduzione.CodiceArticoloDaProdurre.Text = Codice.Text
        F_SchedaProduzione.AggiornaArticoloDaProdurre_Click("", AcceptButton)
        F_SchedaProduzione.Modificato = False
    End Sub

    ''' <summary>
    ''' Clicking the simple-article radio resets the composite sub-type to production. If KIT was
    ''' checked, this unchecks it, and the KIT handler restores the hidden group boxes, TabPage2 and
    ''' the movements button.
    ''' </summary>
    Private Sub Articolo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Articolo.MouseUp
        ArticoloCompostoProduzione.Checked = True
    End Sub

    ''' <summary>
    ''' Rebuilds the available-serials grid as one unsortable, full-width column with a blank header
    ''' and headers hidden, then fills it through CaricaSerialiDisponibili. The grid is hidden while
    ''' its shape changes and shown again just before loading.
    ''' </summary>
    Sub DimensionaGrigliaSerialiDisponibili()
        GrigliaSerialiDisponibili.Visible = False
        GrigliaSerialiDisponibili.ColumnHeadersVisible = False
        ' DataSource is dropped first because a bound DataGridView does not accept direct RowCount
        ' or ColumnCount changes. Setting ColumnCount to 0 then removes the old columns along with
        ' their rows.
        GrigliaSerialiDisponibili.DataSource = Nothing
        GrigliaSerialiDisponibili.RowCount = 1
        GrigliaSerialiDisponibili.CurrentCell = Nothing ' Mono: removing columns before the current cell fails
        GrigliaSerialiDisponibili.ColumnCount = 0
        GrigliaSerialiDisponibili.Refresh()
        Dim column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        column.HeaderText = " "
        column.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GrigliaSerialiDisponibili.Columns.Insert(0, column)
        ' Loops over all columns, though only the one inserted above exists, so no header click
        ' can reorder the serials.
        For IndiceColonna As Integer = 0 To GrigliaSerialiDisponibili.ColumnCount - 1
            GrigliaSerialiDisponibili.Columns(IndiceColonna).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaSerialiDisponibili.Visible = True
        ' Clears the default selection so no serial looks picked when the grid appears.
        GrigliaSerialiDisponibili.ClearSelection()
        Call CaricaSerialiDisponibili()
    End Sub

    ''' <summary>
    ''' Lists this article's serials still in stock in the current warehouse g_CodiceMagazzino. The
    ''' outer query returns the article's rows that carry a serial. For each load row (Carica = 1),
    ''' a second query fetches every row with that serial in the same warehouse, and the serial is
    ''' listed when none of them has Scarica = 1. For example, serial A loaded once and unloaded
    ''' once is skipped, while serial B that was only loaded is shown.
    ''' </summary>
    Sub CaricaSerialiDisponibili()
        ' Variabili per inserire nella griglia i serali disponibili nel magazzino.
        Dim ComandoSerialiDisponibili, QueryRiga As String

        ' Dichiarazioni dei comandi da utilizzare.
        Dim ComandoSeriali, ComandoQuery As New OleDbCommand
        Dim LetturaSeriali, LetturaQuery As OleDbDataReader

        Dim SerialeScaricatoDaUtente As Boolean
        Dim RigaSeriale As String

        ' The query itself leaves out rows with a null or empty Seriale, so each row read carries
        ' a serial to check.
        ComandoSerialiDisponibili = "Select * FROM TabellaRighe where Codice = '" & ConvertiInStringa(Codice.Text) & "' and not isnull(Seriale) and Seriale <> '' and CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "' "
        ' In cloud mode the outer query text is rewritten by TraduciQueryPerSQL before it is
        ' assigned to the command.
        If g_ArchivioinCloud = True Then
            ComandoSerialiDisponibili = TraduciQueryPerSQL(ComandoSerialiDisponibili)
        End If
        ComandoSeriali.CommandText = ComandoSerialiDisponibili

        ComandoSeriali.Connection = ConnessioneDB
        LetturaSeriali = ComandoSeriali.ExecuteReader
        If LetturaSeriali.HasRows = True Then

            Do While LetturaSeriali.Read

                ' Reset for each outer row, so an unload found for one serial does not hide the
                ' next.
                SerialeScaricatoDaUtente = False

                ' Salviamo il seriale nella sua stessa variabile.
                RigaSeriale = CStr(LetturaSeriali!Seriale)

                ' Se è presente un seriale analizziamolo.
                If LetturaSeriali!Carica = 1 Then
                    ' Verifichiamo lo stato del seriale.
                    QueryRiga = "Select * FROM TabellaRighe where Seriale = '" & ConvertiInStringa(CStr(LetturaSeriali!Seriale)) & "' and CodiceMagazzino = '" & ConvertiInStringa(g_CodiceMagazzino) & "' "
                    ' The inner query matches by serial and warehouse but not by article code. Any
                    ' row in that warehouse with the same serial therefore counts toward the
                    ' unload check.
                    ComandoQuery.CommandText = QueryRiga
                    ComandoQuery.Connection = ConnessioneDB
                    LetturaQuery = ComandoQuery.ExecuteReader
                    If LetturaQuery.HasRows = True Then
                        Do While LetturaQuery.Read
                            ' The first unload row found ends the scan by jumping past the loop.
                            ' The inner reader is then closed at the same point whether or not the
                            ' jump was taken.
                            If LetturaQuery!Scarica = 1 Then
                                SerialeScaricatoDaUtente = True
                                GoTo SerialeScaricato
                            End If
                        Loop
                    End If
SerialeScaricato:
                    ' Se non è stato scaricato da nessuno è disponibile, allora lo scriviamo tra i serali disponibili.
                    If SerialeScaricatoDaUtente = False Then
                        ' Rows.Add(1) appends a single row, and the serial is written into the
                        ' first cell of the grid's last row. Each outer load row is handled on its
                        ' own, so a serial with two load rows and no unload rows is added twice.
                        GrigliaSerialiDisponibili.Rows.Add(1)
                        GrigliaSerialiDisponibili.Rows.Item(GrigliaSerialiDisponibili.RowCount - 1).Cells(0).Value = RigaSeriale
                    End If
                    LetturaQuery.Close()
                End If
            Loop
        End If
        LetturaSeriali.Close()
        GrigliaSerialiDisponibili.ClearSelection()
        ' The label wording follows g_NomeCodiceIdentificativoArticolo, matching exactly Seriale,
        ' Matricola or IMEI; any other value leaves the label with its previous text. The number
        ' shown is the grid's RowCount at this point.
        If g_NomeCodiceIdentificativoArticolo = "Seriale" Then LabelSerialiDisponibili.Text = "Seriali disponibili: " & GrigliaSerialiDisponibili.RowCount & " "
        If g_NomeCodiceIdentificativoArticolo = "Matricola" Then LabelSerialiDisponibili.Text = "Matricole disponibili: " & GrigliaSerialiDisponibili.RowCount & " "
        If g_NomeCodiceIdentificativoArticolo = "IMEI" Then LabelSerialiDisponibili.Text = "IMEI disponibili: " & GrigliaSerialiDisponibili.RowCount & " "
    End Sub

    ''' <summary>
    ''' Opens the price re-alignment form modally under a wait cursor. ShowDialog blocks, so the
    ''' WindowState and Focus lines act on the form after it has closed. On Error Resume Next skips
    ''' any failing step, so the cursor is still set back to the default.
    ''' </summary>
    Private Sub ReimpostaATuttiGliArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReimpostaATuttiGliArticoli.Click
        On Error Resume Next

        Cursor = Cursors.WaitCursor

        F_RiallineamentoPrezziArticoli.ShowDialog()
        F_RiallineamentoPrezziArticoli.WindowState = FormWindowState.Normal

        Cursor = Cursors.Default

        F_RiallineamentoPrezziArticoli.ReimpostaATuttiGliArticoli.Focus()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Each default-price radio reruns CaricaImmaginiPrezziPredefiniti, which refreshes all six
    ''' price pairs, not just the one whose radio changed. The radio being unchecked fires the same
    ''' call, so a switch refreshes twice.
    ''' </summary>
    Private Sub PredefinitoAcquisto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoAcquisto.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    ''' <summary>
    ''' Clicking the marker image beside a price checks its radio. That raises the radio's
    ''' CheckedChanged, which redraws the markers and sets which field is editable.
    ''' </summary>
    Private Sub ImmagineImponibileAcquisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineImponibileAcquisto.Click
        PredefinitoAcquisto.Checked = True
    End Sub

    Private Sub PredefinitoAcquistoIvato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoAcquistoIvato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoAcquisto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineIvatoAcquisto.Click
        PredefinitoAcquistoIvato.Checked = True
    End Sub

    ''' <summary>
    ''' Sales prices 1 to 5 follow the purchase pattern: a radio change refreshes the pairs, and a
    ''' click on an image checks its radio.
    ''' </summary>
    Private Sub PredefinitoVendita1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita1.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineImponibileVendita1.Click
        PredefinitoVendita1.Checked = True
    End Sub

    Private Sub PredefinitoVendita1Ivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita1Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineIvatoVendita1.Click
        PredefinitoVendita1Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita2.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineImponibileVendita2.Click
        PredefinitoVendita2.Checked = True
    End Sub

    Private Sub PredefinitoVendita2Ivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita2Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineIvatoVendita2.Click
        PredefinitoVendita2Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita3.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineImponibileVendita3.Click
        PredefinitoVendita3.Checked = True
    End Sub

    Private Sub PredefinitoVendita3Ivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita3Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineIvatoVendita3.Click
        PredefinitoVendita3Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita4.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineImponibileVendita4.Click
        PredefinitoVendita4.Checked = True
    End Sub

    Private Sub PredefinitoVendita4Ivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita4Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineIvatoVendita4.Click
        PredefinitoVendita4Ivato.Checked = True
    End Sub

    Private Sub PredefinitoVendita5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita5.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineImponibileVendita5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineImponibileVendita5.Click
        PredefinitoVendita5.Checked = True
    End Sub

    Private Sub PredefinitoVendita5Ivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinitoVendita5Ivato.CheckedChanged
        CaricaImmaginiPrezziPredefiniti()
    End Sub

    Private Sub ImmagineIvatoVendita5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineIvatoVendita5.Click
        PredefinitoVendita5Ivato.Checked = True
    End Sub

    ''' <summary>
    ''' These MouseUp handlers set Modificato only for user clicks on the images and radios.
    ''' CheckedChanged is not used for this, so radios checked by code do not mark the article as
    ''' changed.
    ''' </summary>
    Private Sub ImmagineImponibileAcquisto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileAcquisto.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoAcquisto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoAcquisto.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita1.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita1.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita2.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita2.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita3.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita3.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita4.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita4.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineImponibileVendita5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineImponibileVendita5.MouseUp
        Modificato = True
    End Sub

    Private Sub ImmagineIvatoVendita5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImmagineIvatoVendita5.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' Same change marking for the radios themselves. It is set on MouseUp even when the click
    ''' lands on a radio that is already checked.
    ''' </summary>
    Private Sub PredefinitoAcquisto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoAcquisto.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoAcquistoIvato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoAcquistoIvato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita1.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita1Ivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita1Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita2.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita2Ivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita2Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita3.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita3Ivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita3Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita4.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita4Ivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita4Ivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita5.MouseUp
        Modificato = True
    End Sub

    Private Sub PredefinitoVendita5Ivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoVendita5Ivato.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' For each of the six price pairs (purchase, and sales 1 to 5), the checked radio decides
    ''' which field the user types in. The chosen field turns white and editable, its partner
    ''' Gainsboro and read-only. The marker images swap between ImmaginePredefinito and
    ''' ImmagineNoPredefinito. A pair with neither radio checked keeps its previous state.
    ''' </summary>
    Sub CaricaImmaginiPrezziPredefiniti()
        If PredefinitoAcquisto.Checked = True Then
            PrezzoAcquisto.ReadOnly = False
            PrezzoAcquistoIvaInclusa.ReadOnly = True
            PrezzoAcquisto.BackColor = Color.White
            PrezzoAcquistoIvaInclusa.BackColor = Color.Gainsboro
            ImmagineImponibileAcquisto.Image = ImmaginePredefinito.Image
            ImmagineIvatoAcquisto.Image = ImmagineNoPredefinito.Image
        End If
        ' The two checks per pair are separate Ifs. If both radios were checked, the VAT-inclusive
        ' branch runs second and its settings stand.
        If PredefinitoAcquistoIvato.Checked = True Then
            PrezzoAcquisto.ReadOnly = True
            PrezzoAcquistoIvaInclusa.ReadOnly = False
            PrezzoAcquisto.BackColor = Color.Gainsboro
            PrezzoAcquistoIvaInclusa.BackColor = Color.White
            ImmagineImponibileAcquisto.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoAcquisto.Image = ImmaginePredefinito.Image
        End If

        ' Sales price 1 repeats the purchase logic with its own controls, and sales 2 to 5 below
        ' do the same.
        If PredefinitoVendita1.Checked = True Then
            PrezzoVendita1.ReadOnly = False
            PrezzoVendita1IvaInclusa.ReadOnly = True
            PrezzoVendita1.BackColor = Color.White
            PrezzoVendita1IvaInclusa.BackColor = Color.Gainsboro
            ImmagineImponibileVendita1.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita1.Image = ImmagineNoPredefinito.Image
        End If
        If PredefinitoVendita1Ivato.Checked = True Then
            PrezzoVendita1.ReadOnly = True
            PrezzoVendita1IvaInclusa.ReadOnly = False
            PrezzoVendita1.BackColor = Color.Gainsboro
            PrezzoVendita1IvaInclusa.BackColor = Color.White
            ImmagineImponibileVendita1.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita1.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita2.Checked = True Then
            PrezzoVendita2.ReadOnly = False
            PrezzoVendita2IvaInclusa.ReadOnly = True
            PrezzoVendita2.BackColor = Color.White
            PrezzoVendita2IvaInclusa.BackColor = Color.Gainsboro
            ImmagineImponibileVendita2.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita2.Image = ImmagineNoPredefinito.Image
        End If
        If PredefinitoVendita2Ivato.Checked = True Then
            PrezzoVendita2.ReadOnly = True
            PrezzoVendita2IvaInclusa.ReadOnly = False
            PrezzoVendita2.BackColor = Color.Gainsboro
            PrezzoVendita2IvaInclusa.BackColor = Color.White
            ImmagineImponibileVendita2.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita2.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita3.Checked = True Then
            PrezzoVendita3.ReadOnly = False
            PrezzoVendita3IvaInclusa.ReadOnly = True
            PrezzoVendita3.BackColor = Color.White
            PrezzoVendita3IvaInclusa.BackColor = Color.Gainsboro
            ImmagineImponibileVendita3.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita3.Image = ImmagineNoPredefinito.Image
        End If
        If PredefinitoVendita3Ivato.Checked = True Then
            PrezzoVendita3.ReadOnly = True
            PrezzoVendita3IvaInclusa.ReadOnly = False
            PrezzoVendita3.BackColor = Color.Gainsboro
            PrezzoVendita3IvaInclusa.BackColor = Color.White
            ImmagineImponibileVendita3.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita3.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita4.Checked = True Then
            PrezzoVendita4.ReadOnly = False
            PrezzoVendita4IvaInclusa.ReadOnly = True
            PrezzoVendita4.BackColor = Color.White
            PrezzoVendita4IvaInclusa.BackColor = Color.Gainsboro
            ImmagineImponibileVendita4.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita4.Image = ImmagineNoPredefinito.Image
        End If
        If PredefinitoVendita4Ivato.Checked = True Then
            PrezzoVendita4.ReadOnly = True
            PrezzoVendita4IvaInclusa.ReadOnly = False
            PrezzoVendita4.BackColor = Color.Gainsboro
            PrezzoVendita4IvaInclusa.BackColor = Color.White
            ImmagineImponibileVendita4.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita4.Image = ImmaginePredefinito.Image
        End If

        If PredefinitoVendita5.Checked = True Then
            PrezzoVendita5.ReadOnly = False
            PrezzoVendita5IvaInclusa.ReadOnly = True
            PrezzoVendita5.BackColor = Color.White
            PrezzoVendita5IvaInclusa.BackColor = Color.Gainsboro
            ImmagineImponibileVendita5.Image = ImmaginePredefinito.Image
            ImmagineIvatoVendita5.Image = ImmagineNoPredefinito.Image
        End If
        If PredefinitoVendita5Ivato.Checked = True Then
            PrezzoVendita5.ReadOnly = True
            PrezzoVendita5IvaInclusa.ReadOnly = False
            PrezzoVendita5.BackColor = Color.Gainsboro
            PrezzoVendita5IvaInclusa.BackColor = Color.White
            ImmagineImponibileVendita5.Image = ImmagineNoPredefinito.Image
            ImmagineIvatoVendita5.Image = ImmaginePredefinito.Image
        End If
    End Sub

    ''' <summary>
    ''' DoWork runs on a thread-pool thread and ShowDialog blocks there, so the worker stays busy
    ''' until the web database dialog is closed.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        F_ComunicazioneDataBaseWeb.ShowDialog()
    End Sub

    ''' <summary>
    ''' IndiceFornitore and CodiceFornitore hold item lists read with Fornitore's index, so picking
    ''' supplier position i copies item i of each into their Text; selecting the third supplier
    ''' copies Items(2). With no selection the index is -1, both lookups raise, and On Error Resume
    ''' Next skips them, leaving the previous texts.
    ''' </summary>
    Private Sub Fornitore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fornitore.SelectedIndexChanged
        On Error Resume Next

        IndiceFornitore.Text = CStr(IndiceFornitore.Items(Fornitore.SelectedIndex))
        CodiceFornitore.Text = CStr(CodiceFornitore.Items(Fornitore.SelectedIndex))

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the movements window non-modally. The KIT handlers disable this button for KIT
    ''' articles.
    ''' </summary>
    Private Sub Movimenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Movimenti.Click
        F_MovimentiArticolo.Show()
    End Sub

    ''' <summary>
    ''' When IndiceFornitori is 0, empty or non-numeric, InserisciFornitore takes the color of
    ''' CancellaTuttiCodiciABarre and VisualizzaUltimiAcquisti is disabled. A non-zero index tints
    ''' InserisciFornitore light yellow and enables the view button. The last-purchases box is
    ''' hidden in both branches, so any change of supplier index hides purchases shown before.
    ''' </summary>
    Private Sub IndiceFornitori_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndiceFornitori.TextChanged
        On Error Resume Next
        If Val(IndiceFornitori.Text) = 0 Then
            InserisciFornitore.BackColor = CancellaTuttiCodiciABarre.BackColor
            InserisciFornitore.UseVisualStyleBackColor = True
            GroupBoxUltimiAcquisti.Visible = False
            VisualizzaUltimiAcquisti.Enabled = False
        Else
            InserisciFornitore.UseVisualStyleBackColor = True
            InserisciFornitore.BackColor = Color.LightYellow
            GroupBoxUltimiAcquisti.Visible = False
            VisualizzaUltimiAcquisti.Enabled = True
        End If
        On Error GoTo 0
    End Sub

End Class
