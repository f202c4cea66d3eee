' Lets the user arrange the form's home-page sections in a grid of eight named rows, mirrors every
' change into the PanelInfo tab control and persists it through ScriviVarString. Each row has up
' and down buttons, a default-section marker and a visibility check. DimensionaGrigliaSezioni
' builds the grid once and fills it from stored values, or from built-in defaults when none exist.
' A click is handled in two steps: GrigliaSezioni_Click toggles visibility and sets
' CliccatoSuPredefinito, then GrigliaSezioni_MouseUp moves rows, applies that flag and calls
' AggiornaSituazioneSezioni. That method rebuilds the tabs in grid order, selects the default tab,
' filters the tabs by user permissions and saves the grid, so the stored keys follow row
' positions.
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps this info grid free of highlighted cells; the same reset runs again when its selection
    ''' changes.
    ''' </summary>
    Private Sub GrigliaInfoSoftware_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GrigliaInfoSoftware.MouseUp
        Me.GrigliaInfoSoftware.ClearSelection()
    End Sub

    Private Sub GrigliaInfoSoftware_SelectionChanged(sender As Object, e As System.EventArgs) Handles GrigliaInfoSoftware.SelectionChanged
        Me.GrigliaInfoSoftware.ClearSelection()
    End Sub

    ''' <summary>
    ''' Builds the section grid's columns and rows. The early exit makes a second call do nothing,
    ''' because the columns already exist.
    ''' </summary>
    Public Sub DimensionaGrigliaSezioni()

        If GrigliaSezioni.ColumnCount > 0 Then Exit Sub

        GrigliaScadenze.Visible = False

        ' Column indexes used throughout are 0 name, 1 up, 2 down, 3 default image, 4 visible
        ' check and 5 hidden default flag. The Insert calls below fix these indexes; the
        ' declaration order does not.
        Dim ModelloNomeSezione As New DataGridViewTextBoxColumn()
        ModelloNomeSezione.HeaderText = "Sezione"
        ModelloNomeSezione.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ModelloNomeSezione.Width = 126
        Dim ModelloSu As New DataGridViewButtonColumn()
        ModelloSu.Text = "↑"
        ModelloSu.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ModelloSu.DefaultCellStyle.ForeColor = Color.FromArgb(&H40, &H40, &H40)
        ModelloSu.DataPropertyName = ""
        ' UseColumnTextForButtonValue makes every button cell show the column Text, so rows that
        ' moves create later still show their arrow without any value being copied.
        ModelloSu.UseColumnTextForButtonValue = True
        ModelloSu.HeaderText = ""
        ModelloSu.Name = ""
        ModelloSu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ModelloSu.Width = 25
        Dim ModelloGiu As New DataGridViewButtonColumn()
        ModelloGiu.Text = "↓"
        ModelloGiu.DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        ModelloGiu.DefaultCellStyle.ForeColor = Color.FromArgb(&H40, &H40, &H40)
        ModelloGiu.DataPropertyName = ""
        ModelloGiu.UseColumnTextForButtonValue = True
        ModelloGiu.HeaderText = ""
        ModelloGiu.Name = ""
        ModelloGiu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ModelloGiu.Width = 25
        Dim ModelloCheckVisualizzazione As New DataGridViewCheckBoxColumn()
        ModelloCheckVisualizzazione.HeaderText = "Visib."
        ModelloCheckVisualizzazione.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ModelloCheckVisualizzazione.Width = 30
        Dim ModelloImgPredefinita As New DataGridViewImageColumn()
        ModelloImgPredefinita.HeaderText = "Pred."
        ModelloImgPredefinita.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ModelloImgPredefinita.Width = 30
        Dim ModelloCheckPredefinita As New DataGridViewCheckBoxColumn()
        ModelloCheckPredefinita.HeaderText = "CheckPred."
        ModelloCheckPredefinita.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        ModelloCheckPredefinita.Width = 30

        Me.GrigliaSezioni.Columns.Insert(0, ModelloNomeSezione)
        Me.GrigliaSezioni.Columns.Insert(1, ModelloSu)
        Me.GrigliaSezioni.Columns.Insert(2, ModelloGiu)
        Me.GrigliaSezioni.Columns.Insert(3, ModelloImgPredefinita)
        Me.GrigliaSezioni.Columns.Insert(4, ModelloCheckVisualizzazione)
        Me.GrigliaSezioni.Columns.Insert(5, ModelloCheckPredefinita)

        ' Sorting is off because row position is the section order: it sets the tab order and the
        ' index in each stored key.
        Me.GrigliaSezioni.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.GrigliaSezioni.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.GrigliaSezioni.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.GrigliaSezioni.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.GrigliaSezioni.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.GrigliaSezioni.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        ' Column 5 stays hidden. It holds the default flag as 1 or 0 for code to test, while
        ' column 3 only shows that flag as an image.
        Me.GrigliaSezioni.Columns(5).Visible = False

        'Popolamento iniziale griglia sezioni
        Dim i As Integer

        Dim AndamentoPresente As Boolean

        ' An empty stored name at index 0 is treated as the first run. The defaults set below are
        ' not written here; the AggiornaSituazioneSezioni call at the end saves them, so the next
        ' start takes the other branch.
        If LeggiVarString("F_PrimoAvvio_NomeSezione0") = "" Then 'primo ingresso software

            Me.GrigliaSezioni.RowCount = 8

            Me.GrigliaSezioni.Rows(0).Cells(0).Value = "Start"
            Me.GrigliaSezioni.Rows(1).Cells(0).Value = "Logo"
            Me.GrigliaSezioni.Rows(2).Cells(0).Value = "Documenti"
            Me.GrigliaSezioni.Rows(3).Cells(0).Value = "Scadenze"
            Me.GrigliaSezioni.Rows(4).Cells(0).Value = "Sottoscorta"
            Me.GrigliaSezioni.Rows(5).Cells(0).Value = "Memo"
            Me.GrigliaSezioni.Rows(6).Cells(0).Value = "Automezzi"
            Me.GrigliaSezioni.Rows(7).Cells(0).Value = "Andamento"

            ' Start is the initial default, with the marker image and flag 1. Every other row gets
            ' the blank image.
            Me.GrigliaSezioni.Rows(0).Cells(3).Value = Me.ImmagineSezionePredefinita.Image
            Me.GrigliaSezioni.Rows(0).Cells(5).Value = 1

            Me.GrigliaSezioni.Rows(1).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(2).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(3).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(4).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(5).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(6).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(7).Cells(3).Value = Me.ImmagineVuota.Image

            Me.GrigliaSezioni.Rows(0).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(1).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(2).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(3).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(4).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(5).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(6).Cells(4).Value = 1
            Me.GrigliaSezioni.Rows(7).Cells(4).Value = 1

        Else 'rendo in griglia l'ultimo salvataggio delle personalizzazioni

            ' Exactly eight rows are read back, indices 0 to 7. The stored default is matched by
            ' name, so each row whose stored name equals it gets the marker and flag 1.
            i = 0
            For i = 0 To 7

                Me.GrigliaSezioni.Rows.Add()

                Me.GrigliaSezioni.Rows(i).Cells(0).Value = LeggiVarString("F_PrimoAvvio_NomeSezione" & i) 'nome sezione

                ' Notes whether any stored row is Andamento, for the repair after the loop.
                If Me.GrigliaSezioni.Rows(i).Cells(0).FormattedValue = "Andamento" Then AndamentoPresente = True

                'riga predefinita?
                If LeggiVarString("F_PrimoAvvio_SezionePredefinita") = LeggiVarString("F_PrimoAvvio_NomeSezione" & i) Then
                    Me.GrigliaSezioni.Rows(i).Cells(3).Value = Me.ImmagineSezionePredefinita.Image
                    Me.GrigliaSezioni.Rows(i).Cells(5).Value = 1
                Else
                    Me.GrigliaSezioni.Rows(i).Cells(3).Value = Me.ImmagineVuota.Image
                    Me.GrigliaSezioni.Rows(i).Cells(5).Value = 0
                End If

                'riga visualizzata?
                If LeggiVarString("F_PrimoAvvio_VisualizzaSezione" & i) = "si" Then
                    Me.GrigliaSezioni.Rows(i).Cells(4).Value = 1
                Else
                    Me.GrigliaSezioni.Rows(i).Cells(4).Value = 0
                End If

            Next

            ' When no stored row is Andamento, the last grid row is overwritten with it, visible
            ' and not default, replacing whatever section row 7 held.
            If AndamentoPresente = False Then 'rimetto l'andamento in ultima posizione
                ScriviVarString("F_PrimoAvvio_NomeSezione8", "Andamento")
                ScriviVarString("F_PrimoAvvio_VisualizzaSezione8", "si")
                GrigliaSezioni.Rows(7).Cells(0).Value = "Andamento"
                GrigliaSezioni.Rows(7).Cells(3).Value = Me.ImmagineVuota.Image
                GrigliaSezioni.Rows(7).Cells(4).Value = 1
                GrigliaSezioni.Rows(7).Cells(5).Value = 0
            End If

        End If

        'formattazione caselle riga
        Me.GrigliaSezioni(0, 0).Style.ForeColor = Color.Gray

        ' ClearSelection removes the highlight but keeps the current cell, which the click
        ' handlers read through CurrentCellAddress.
        Me.GrigliaSezioni.ClearSelection()

        ' Builds the tabs from the grid and saves the grid; on a first run this is what persists
        ' the defaults.
        AggiornaSituazioneSezioni()

        'pannello info visible si/no
        If PanelInfo.TabPages.Count = 0 Then
            PanelInfo.Visible = False
        Else
            PanelInfo.Visible = True
        End If

    End Sub

    Private Sub GrigliaSezioni_CellMouseLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaSezioni.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaSezioni_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaSezioni.CellMouseMove
        ' Shows the hand cursor only over the clickable columns 1 to 4. The name column and the
        ' hidden flag column keep the default cursor.
        If e.ColumnIndex = 1 Or e.ColumnIndex = 2 Or e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub ChiudiPersonalizzaSezioni_Click(sender As System.Object, e As System.EventArgs) Handles ChiudiPersonalizzaSezioni.Click
        Me.GroupBoxSezioni.Visible = False
    End Sub

    ''' <summary>
    ''' Runs before GrigliaSezioni_MouseUp for the same click. A click in column 3 only raises
    ''' CliccatoSuPredefinito; MouseUp moves the marker itself.
    ''' </summary>
    Private Sub GrigliaSezioni_Click(sender As System.Object, e As System.EventArgs) Handles GrigliaSezioni.Click

        'cliccato sulla colonna sezione predefinita? (tabella sezioni home page)
        If Me.GrigliaSezioni.CurrentCellAddress.X = 3 Then
            CliccatoSuPredefinito = True
            Me.GrigliaSezioni.ClearSelection()
            Exit Sub
        End If

        ' Column 4 toggles between 1 and 0 here, and MouseUp then rebuilds the tabs from the new
        ' value unless the row is the first. Clicks in any other column are left to MouseUp.
        If Me.GrigliaSezioni.CurrentCellAddress.X = 4 Then
            'applico visualizzazione / nascondo sezione
            If Me.GrigliaSezioni.Rows(GrigliaSezioni.CurrentRow.Index).Cells(4).Value = 1 Then
                Me.GrigliaSezioni.Rows(GrigliaSezioni.CurrentRow.Index).Cells(4).Value = 0
            Else
                Me.GrigliaSezioni.Rows(GrigliaSezioni.CurrentRow.Index).Cells(4).Value = 1
            End If
        Else
            Exit Sub
        End If

        Me.GrigliaSezioni.ClearSelection()
    End Sub

    Private Sub GrigliaSezioni_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles GrigliaSezioni.MouseUp

        ' Only a release over a grid cell acts. Elsewhere the current cell is left over from an
        ' earlier click.
        If Me.GrigliaSezioni.HitTest(e.X, e.Y).Type <> DataGridViewHitTestType.Cell Then
            ' Clearing the flag stops a column-3 press that was released outside the cells from
            ' taking effect on a later release.
            CliccatoSuPredefinito = False
            Exit Sub
        End If

        ' In the first row only column 3 gets past this line. That row can be made default, but
        ' its down and visibility clicks stop here without refreshing the tabs.
        If Me.GrigliaSezioni.CurrentRow.Index = 0 And Not Me.GrigliaSezioni.CurrentCellAddress.X = 3 Then Exit Sub
        ' Clicks in the name column do nothing.
        If Me.GrigliaSezioni.CurrentCellAddress.X = 0 Then Exit Sub

        ' Moves the clicked row up by rebuilding it. A blank row goes in at Riga-1, pushing the
        ' clicked row to Riga+1; its values are copied, it is removed and the copy fills the blank
        ' row. Example with Riga 3: insert at 2, the clicked row is now at 4, row 4 is removed and
        ' its values go to row 2, and the former row 2 ends at 3.
        If Me.GrigliaSezioni.CurrentCellAddress.X = 1 Then

            Dim TempImage As System.Drawing.Image
            Dim TempVisualizza, TempPredefinito As Integer
            Dim TempNomeSezione As String

            Dim Riga As Integer
            Riga = Me.GrigliaSezioni.CurrentRow.Index
            If Riga > 0 Then
                Me.GrigliaSezioni.Rows.Insert(Riga - 1, 1)
                ' Only columns 0, 3, 4 and 5 are carried over; the button columns take their text
                ' from the column itself.
                TempNomeSezione = Me.GrigliaSezioni.Rows(Riga + 1).Cells(0).FormattedValue
                TempImage = Me.GrigliaSezioni.Rows(Riga + 1).Cells(3).Value
                TempVisualizza = Val(Me.GrigliaSezioni.Rows(Riga + 1).Cells(4).Value)
                TempPredefinito = Val(Me.GrigliaSezioni.Rows(Riga + 1).Cells(5).Value)
                Me.GrigliaSezioni.Rows.RemoveAt(Riga + 1)
                Me.GrigliaSezioni.Rows(Riga - 1).Cells(0).Value = TempNomeSezione
                Me.GrigliaSezioni.Rows(Riga - 1).Cells(3).Value = TempImage
                Me.GrigliaSezioni.Rows(Riga - 1).Cells(4).Value = TempVisualizza
                Me.GrigliaSezioni.Rows(Riga - 1).Cells(5).Value = TempPredefinito
            End If
        End If

        ' Moves the clicked row down by lifting the row below it above it. Example with Riga 3: a
        ' blank row inserted at 3 pushes the clicked row to 4 and its neighbour to 5; row 5 is
        ' copied, removed and written into row 3, so the clicked row ends at 4. The last row is
        ' left alone.
        If Me.GrigliaSezioni.CurrentCellAddress.X = 2 Then

            Dim TempImage As System.Drawing.Image
            Dim TempVisualizza, TempPredefinito As Integer
            Dim TempNomeSezione As String

            Dim Riga As Integer
            Riga = Me.GrigliaSezioni.CurrentRow.Index
            If Riga < Me.GrigliaSezioni.RowCount - 1 Then
                Me.GrigliaSezioni.Rows.Insert(Riga, 1)
                TempNomeSezione = Me.GrigliaSezioni.Rows(Riga + 2).Cells(0).FormattedValue
                TempImage = Me.GrigliaSezioni.Rows(Riga + 2).Cells(3).Value
                TempVisualizza = Val(Me.GrigliaSezioni.Rows(Riga + 2).Cells(4).Value)
                TempPredefinito = Val(Me.GrigliaSezioni.Rows(Riga + 2).Cells(5).Value)
                Me.GrigliaSezioni.Rows.RemoveAt(Riga + 2)
                Me.GrigliaSezioni.Rows(Riga).Cells(0).Value = TempNomeSezione
                Me.GrigliaSezioni.Rows(Riga).Cells(3).Value = TempImage
                Me.GrigliaSezioni.Rows(Riga).Cells(4).Value = TempVisualizza
                Me.GrigliaSezioni.Rows(Riga).Cells(5).Value = TempPredefinito
            End If
        End If

        ' Applies a column-3 click. Every row is cleared first so that only one row holds the
        ' marker and flag, then the current row gets both.
        If CliccatoSuPredefinito Then
            CancellaPredefiniti()
            Me.GrigliaSezioni.Rows(GrigliaSezioni.CurrentRow.Index).Cells(3).Value = Me.ImmagineSezionePredefinita.Image
            Me.GrigliaSezioni.Rows(GrigliaSezioni.CurrentRow.Index).Cells(5).Value = 1
            CliccatoSuPredefinito = False
        End If

        ' Each release that gets this far rebuilds the tabs and, through that call, saves the
        ' grid.
        AggiornaSituazioneSezioni()

    End Sub

    ''' <summary>
    ''' Resets every row to the blank image and flag 0. On Error Resume Next lets the loop go on
    ''' past any row whose assignment raises an error.
    ''' </summary>
    Public Sub CancellaPredefiniti()
        On Error Resume Next
        Dim i As Integer = 0
        For i = 0 To Me.GrigliaSezioni.RowCount - 1
            Me.GrigliaSezioni.Rows(i).Cells(3).Value = Me.ImmagineVuota.Image
            Me.GrigliaSezioni.Rows(i).Cells(5).Value = 0
        Next
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Persists each row under keys ending in its row index, so the saved order is the grid order.
    ''' The default key is written only for a flagged row: with none flagged the earlier stored
    ''' default stays, and with several flagged the last one wins.
    ''' </summary>
    Public Sub SalvaSituazioneSezioni()

        Dim i As Integer = 0
        For i = 0 To Me.GrigliaSezioni.RowCount - 1
            ScriviVarString("F_PrimoAvvio_NomeSezione" & i, Me.GrigliaSezioni.Rows(i).Cells(0).FormattedValue)
            If ConvertiTrueFalse(Me.GrigliaSezioni.Rows(i).Cells(5).Value) = 1 Then
                ScriviVarString("F_PrimoAvvio_SezionePredefinita", Me.GrigliaSezioni.Rows(i).Cells(0).FormattedValue)
            End If
            If ConvertiTrueFalse(Me.GrigliaSezioni.Rows(i).Cells(4).Value) = 1 Then
                ScriviVarString("F_PrimoAvvio_VisualizzaSezione" & i, "si")
            Else
                ScriviVarString("F_PrimoAvvio_VisualizzaSezione" & i, "no")
            End If
        Next

    End Sub

    Public Sub AggiornaSituazioneSezioni()

        ' Pages are cleared and then re-added in grid order, so each page's position follows its
        ' row. After the clear, the Contains checks only find a page added earlier in this same
        ' loop, so a name on two rows yields one page.
        Me.PanelInfo.TabPages.Clear()

        Dim SezioneDaCaricareSubito As String = ""

        'popolo il pannello info con il contenuto della griglia sezioni
        Dim i As Integer = 0
        For i = 0 To Me.GrigliaSezioni.RowCount - 1
            ' The last row flagged as default decides which page gets selected.
            If ConvertiTrueFalse(Me.GrigliaSezioni.Rows(i).Cells(5).Value) = 1 Then SezioneDaCaricareSubito = Me.GrigliaSezioni.Rows(i).Cells(0).FormattedValue
            If ConvertiTrueFalse(Me.GrigliaSezioni.Rows(i).Cells(4).Value) = 1 Then
                Select Case Me.GrigliaSezioni.Rows(i).Cells(0).FormattedValue
                    Case "Start"
                        If PanelInfo.TabPages.Contains(TabPageHome) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageHome)
                            ' The board content and the logo image are loaded whenever their page
                            ' is inserted, and after the clear that happens on every refresh while
                            ' the row is visible.
                            CaricaContenutoLavagna()
                        End If
                    Case "Logo"
                        If PanelInfo.TabPages.Contains(TabPageInfoSoftware) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageInfoSoftware)
                            CaricaImmagineLogoAziendale()
                        End If
                    Case "Documenti"
                        If PanelInfo.TabPages.Contains(TabPageDocumenti) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageDocumenti)
                        End If
                    Case "Scadenze"
                        If PanelInfo.TabPages.Contains(TabPageScadenze) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageScadenze)
                        End If
                    Case "Sottoscorta"
                        If PanelInfo.TabPages.Contains(TabPageSottoscorta) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageSottoscorta)
                        End If
                    Case "Memo"
                        If PanelInfo.TabPages.Contains(TabPageMemo) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageMemo)
                        End If
                    Case "Automezzi"
                        If PanelInfo.TabPages.Contains(TabPageAutomezzi) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageAutomezzi)
                        End If
                    Case "Andamento"
                        If PanelInfo.TabPages.Contains(TabPageAndamento) = False Then
                            PanelInfo.TabPages.Insert(TrovaPosizioneSezioneNEW(i), TabPageAndamento)
                        End If
                End Select
            Else
                Select Case Me.GrigliaSezioni.Rows(i).Cells(0).FormattedValue
                    Case "Start"
                        If PanelInfo.TabPages.Contains(TabPageHome) = True Then
                            PanelInfo.TabPages.Remove(TabPageHome)
                        End If
                    Case "Logo"
                        If PanelInfo.TabPages.Contains(TabPageInfoSoftware) = True Then
                            PanelInfo.TabPages.Remove(TabPageInfoSoftware)
                        End If
                    Case "Documenti"
                        If PanelInfo.TabPages.Contains(TabPageDocumenti) = True Then
                            PanelInfo.TabPages.Remove(TabPageDocumenti)
                        End If
                    Case "Scadenze"
                        If PanelInfo.TabPages.Contains(TabPageScadenze) = True Then
                            PanelInfo.TabPages.Remove(TabPageScadenze)
                        End If
                    Case "Sottoscorta"
                        If PanelInfo.TabPages.Contains(TabPageSottoscorta) = True Then
                            PanelInfo.TabPages.Remove(TabPageSottoscorta)
                        End If
                    Case "Memo"
                        If PanelInfo.TabPages.Contains(TabPageMemo) = True Then
                            PanelInfo.TabPages.Remove(TabPageMemo)
                        End If
                    Case "Automezzi"
                        If PanelInfo.TabPages.Contains(TabPageAutomezzi) = True Then
                            PanelInfo.TabPages.Remove(TabPageAutomezzi)
                        End If
                    Case "Andamento"
                        If PanelInfo.TabPages.Contains(TabPageAndamento) = True Then
                            PanelInfo.TabPages.Remove(TabPageAndamento)
                        End If
                End Select
            End If
        Next

        ' The default tab is selected before the permission filter below runs, so a default page
        ' the user may not see is selected and then removed.
        Select Case SezioneDaCaricareSubito
            Case "Start"
                If PanelInfo.TabPages.Contains(TabPageHome) = True Then PanelInfo.SelectedTab = TabPageHome
            Case "Logo"
                If PanelInfo.TabPages.Contains(TabPageInfoSoftware) = True Then PanelInfo.SelectedTab = TabPageInfoSoftware
            Case "Documenti"
                If PanelInfo.TabPages.Contains(TabPageDocumenti) = True Then PanelInfo.SelectedTab = TabPageDocumenti
            Case "Scadenze"
                If PanelInfo.TabPages.Contains(TabPageScadenze) = True Then PanelInfo.SelectedTab = TabPageScadenze
            Case "Sottoscorta"
                If PanelInfo.TabPages.Contains(TabPageSottoscorta) = True Then PanelInfo.SelectedTab = TabPageSottoscorta
            Case "Memo"
                If PanelInfo.TabPages.Contains(TabPageMemo) = True Then PanelInfo.SelectedTab = TabPageMemo
            Case "Automezzi"
                If PanelInfo.TabPages.Contains(TabPageAutomezzi) = True Then PanelInfo.SelectedTab = TabPageAutomezzi
            Case "Andamento"
                If PanelInfo.TabPages.Contains(TabPageAndamento) = True Then PanelInfo.SelectedTab = TabPageAndamento
            Case Else
        End Select

        ' The filter applies to every user except the one named Amministratore. A missing document
        ' permission removes Documenti, and Andamento with it, when Documenti is shown. A missing
        ' scadenzario permission does the same for Scadenze and Andamento. The grid is left
        ' unchanged.
        If Not DichiarazioniGenerali.g_Utente = "Amministratore" Then
            If (Not DichiarazioniGenerali.g_PermessiDocumenti Or Not DichiarazioniGenerali.g_PermessiDocumentiRicercaAvanzata) And PanelInfo.TabPages.Contains(TabPageDocumenti) Then
                PanelInfo.TabPages.Remove(TabPageDocumenti)
                PanelInfo.TabPages.Remove(TabPageAndamento)
            End If
            If Not DichiarazioniGenerali.g_PermessiMagazzino And PanelInfo.TabPages.Contains(TabPageSottoscorta) Then
                PanelInfo.TabPages.Remove(TabPageSottoscorta)
            End If
            If Not DichiarazioniGenerali.g_PermessiScadenzario And PanelInfo.TabPages.Contains(TabPageScadenze) Then
                PanelInfo.TabPages.Remove(TabPageScadenze)
                PanelInfo.TabPages.Remove(TabPageAndamento)
            End If
        End If

        ' Saving reads the grid, not the tabs, so permission removals never reach the stored
        ' visibility keys.
        SalvaSituazioneSezioni()

        'pannello info visible si/no
        If PanelInfo.TabPages.Count = 0 Then
            PanelInfo.Visible = False
        Else
            PanelInfo.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Returns the index at which the page for row Predefinita is inserted. Pages are added in row
    ''' order, at most one per row, so the page count never exceeds the row index. The loop
    ''' therefore never matches, and the final test returns the count, which appends the page.
    ''' Example: rows 0 and 1 shown, row 2 hidden, row 3 arrives with count 2; the loop checks 0 and
    ''' 1, then 3 &gt; 1 returns 2.
    ''' </summary>
    Public Function TrovaPosizioneSezioneNEW(Predefinita As Integer) As Integer

        Dim NumeroSezioni As Integer = 9

        Dim i As Integer = 0
        For i = 0 To Me.PanelInfo.TabPages.Count - 1
            If i = Predefinita Then
                TrovaPosizioneSezioneNEW = i
                Exit Function
            ElseIf Predefinita = NumeroSezioni - 1 Then
                TrovaPosizioneSezioneNEW = Me.PanelInfo.TabPages.Count
                Exit Function
            End If
        Next

        ' When this test fails the function returns 0, the Integer default, which inserts the page
        ' at the front.
        If Predefinita > (Me.PanelInfo.TabPages.Count - 1) Then
            TrovaPosizioneSezioneNEW = Me.PanelInfo.TabPages.Count
        Else

        End If

    End Function

    ''' <summary>
    ''' Removes any highlight. CurrentCellAddress, which the click handlers rely on, is unaffected.
    ''' </summary>
    Private Sub GrigliaSezioni_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles GrigliaSezioni.SelectionChanged
        Me.GrigliaSezioni.ClearSelection()
    End Sub

End Class
