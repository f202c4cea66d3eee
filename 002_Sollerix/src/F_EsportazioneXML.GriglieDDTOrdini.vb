' Partial form code for the cessionario options, the CapitaleSociale field, the transmission
' progressive and three reference grids: GrigliaDDT, GrigliaOrdini and GrigliaContratto. Each grid
' is rebuilt by its Dimensiona method with columns in fixed positions. The last column is an image
' button that deletes its row, and the cursor, click, mouse-up and selection handlers all look for
' that column by index: 2 for DDT, 5 for orders and contracts. The DDT and order insert handlers
' validate the input fields, refuse a number already in column 1, append a row, clear the inputs
' and call ControllaErrori. Deleting one row or all rows asks for confirmation, then calls
' CancellaAssociazioniNonCollegate before ControllaErrori, and row additions and removals on the
' DDT and order grids also reach AbilitaDisabilitaPulsanteAssociazioni through
' RowsAdded/RowsRemoved. Date fields share the global g_DataSelezionata with F_Calendario, and
' Enter moves from field to field until the last field inserts the row.
Partial Public Class F_EsportazioneXML
    Inherits System.Windows.Forms.Form

#Region "BLOCCO 02 Cedente o prestatore/commissionario"
#Region "Cessionario"
    ''' <summary>
    ''' Both cessionario options run the same pair of calls in a fixed order, the appearance update
    ''' first and ControllaErrori second.
    ''' </summary>
    Private Sub PersonaGiuridicaCessionario_MouseUp(ByVal sender As Object, ByVal e As EventArgs) Handles PersonaGiuridicaCessionario.MouseUp
        AggiornaAspettoDatiCessionario()
        ControllaErrori()
    End Sub

    Private Sub PersonaFisicaCessionario_MouseUp(ByVal sender As Object, ByVal e As EventArgs) Handles PersonaFisicaCessionario.MouseUp
        AggiornaAspettoDatiCessionario()
        ControllaErrori()
    End Sub
#End Region
#Region "Capitale Sociale"
    ''' <summary>
    ''' Works on the character as it is typed, before it reaches the box, so either separator key
    ''' (code 46 or 44) gives the same result; for example, typing "1.5" leaves "1,5" in the field.
    ''' </summary>
    Private Sub CapitaleSociale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CapitaleSociale.KeyPress
        'Rendo i punti virgole se li ha inseriti
        Dim Codice As Short
        Codice = Asc(e.KeyChar)

        If Codice = 46 Or Codice = 44 Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub CapitaleSociale_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles CapitaleSociale.LostFocus
        ' On leaving the field, the text goes through ConvertiInNumero and is redisplayed with
        ' g_DecimaliValuta decimal places. TriState.UseDefault leaves the leading digit, the
        ' negative style and the grouping to the regional settings.
        CapitaleSociale.Text = FormatNumber(ConvertiInNumero(CapitaleSociale.Text), g_DecimaliValuta, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        ' The formatted text is converted again, so any input that ends up as zero is shown as an
        ' empty field rather than a zero amount.
        If ConvertiInNumero(CapitaleSociale.Text) = 0 Then
            CapitaleSociale.Text = ""
        End If
    End Sub
#End Region
#Region "Progressivo Invio"
    'Lo valorizzo di default con il campo "progressivo invio" in modo da velocizzare l'inserimento e il controllo formale; dando la possibilità di cambiarlo.
    Private Sub ProgressivoInvioTrasmissione_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ProgressivoInvioTrasmissione.TextChanged
        ' Runs on every change, so NomeFileBlocco03 is overwritten each time
        ' ProgressivoInvioTrasmissione changes, and anything typed there by hand is replaced at
        ' the next change.
        NomeFileBlocco03.Text = ProgressivoInvioTrasmissione.Text
    End Sub
#End Region
#End Region

#Region "BLOCCO 03 Dati generali del documento"
#Region "Numero DDT"
#Region "Conversione in numero per creazione XML"
    ''' <summary>
    ''' Turns a comma-decimal display number into dot-decimal text by scanning it one character at a
    ''' time. Every '.' is dropped wherever it appears, every ',' becomes '.', and all other
    ''' characters pass through unchanged. Example: "1.234,56" gives "1234.56". Because dots are
    ''' removed unconditionally, the input must use ',' as its decimal separator; "1.5" becomes
    ''' "15". An empty string gives an empty string, because the loop never runs.
    ''' </summary>
    Public Function ConvertiInNumeroPerXML(ByVal NumeroTMP As String) As String
        Dim Carattere As String
        Dim NumeroFormattatoTMP As String = ""

        ' Mid$ counts from 1, hence the loop from 1 to Len.
        For i = 1 To Len(NumeroTMP)
            Carattere = Mid$(NumeroTMP, i, 1)

            'Se antecedente alla virgola è presente "." lo cancello
            If Carattere = "." Then
                Carattere = ""
            End If

            ''Se è presente una virgola la sostituisco con il punto
            If Carattere = "," Then
                Carattere = "."
            End If

            NumeroFormattatoTMP = NumeroFormattatoTMP + Carattere
        Next

        ConvertiInNumeroPerXML = NumeroFormattatoTMP
    End Function
#End Region
#End Region
#Region "Pulisci campi DDT"
    ''' <summary>
    ''' Empties both DDT input fields; called after a successful insert and after the whole grid is
    ''' cleared.
    ''' </summary>
    Public Sub PulisciCampiDDT()
        NumeroDDT.Text = ""
        DataDDT.Text = ""
    End Sub
#End Region
#Region "DataGridView"
#Region "Dimensiona DDT"
    ''' <summary>
    ''' Rebuilds GrigliaDDT from scratch with three columns in fixed positions: 0 is the date, 1 the
    ''' number and 2 the image button. Other handlers reach cells and the button by these indexes,
    ''' so any change of column order here must be matched in InserisciDDT_Click, GrigliaDDT_Click
    ''' and the mouse and selection handlers.
    ''' </summary>
    Public Sub DimensionaGrigliaDDT()
        GrigliaDDT.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        GrigliaDDT.DefaultCellStyle.ForeColor = Color.Black

        ' The grid stays hidden while its columns are dropped and re-added, and is shown again at
        ' the end.
        GrigliaDDT.Visible = False

        ' The grid is detached from any data source first, because a bound DataGridView does not
        ' allow RowCount or ColumnCount to be set; setting ColumnCount to 0 then removes every
        ' existing column.
        GrigliaDDT.DataSource = Nothing
        GrigliaDDT.RowCount = 1
        GrigliaDDT.ColumnCount = 0

        GrigliaDDT.Refresh()

        Dim ColData As New DataGridViewTextBoxColumn
        ColData.HeaderText = "Data"
        ' Each column copies the width of its input box, so the grid columns line up under the
        ' fields used to fill them.
        ColData.Width = DataDDT.Width

        Dim ColNumero As New DataGridViewTextBoxColumn
        ColNumero.HeaderText = "N°"
        ColNumero.Width = NumeroDDT.Width

        Dim bottone As New DataGridViewImageColumn
        bottone.Image = PulsantePerImmagine.Image
        bottone.DataPropertyName = ""
        bottone.HeaderText = ""
        bottone.Name = ""
        bottone.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Fill makes the button column take whatever width the two text columns leave.
        bottone.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        GrigliaDDT.Columns.Insert(0, ColData)
        GrigliaDDT.Columns.Insert(1, ColNumero)
        GrigliaDDT.Columns.Insert(2, bottone)

        ' Sorting is turned off on every column, so rows stay in insertion order and header clicks
        ' do nothing.
        For i = 0 To (GrigliaDDT.ColumnCount - 1)
            GrigliaDDT.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaDDT.Visible = True
        GrigliaDDT.ClearSelection()
    End Sub
#End Region
#Region "stile cursore sopra il bottone"
    ''' <summary>
    ''' Restores the normal cursor when the pointer leaves a cell, so the hand set by CellMouseMove
    ''' does not stay on the form.
    ''' </summary>
    Private Sub GrigliaDDT_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaDDT.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the hand over any cell of column 2, the delete button; only the column index is
    ''' checked, so the header cell of that column counts too.
    ''' </summary>
    Private Sub GrigliaDDT_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaDDT.CellMouseMove
        If e.ColumnIndex = 2 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region
#Region "Tasto DX per cancellare la cella"
    ''' <summary>
    ''' Deletes one DDT row when the current cell is in column 2 (CurrentCellAddress.X is the column
    ''' index) and ControllaSeEsisteUnaRigaSelezionata, given the grid name, returns True. The user
    ''' must confirm; on No the selection is cleared and nothing else changes.
    ''' </summary>
    Private Sub GrigliaDDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaDDT.Click
        'Cancella la riga
        On Error Resume Next

        Dim CellaCorrente As Point = GrigliaDDT.CurrentCellAddress

        ' And does not short-circuit in VB, so ControllaSeEsisteUnaRigaSelezionata is called on
        ' every click, even outside column 2.
        If CellaCorrente.X = 2 And ControllaSeEsisteUnaRigaSelezionata(GrigliaDDT.Name.ToString) Then
            If MsgBox("Attenzione, eliminare il riferimento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                GrigliaDDT.ClearSelection()
                Exit Sub
            Else
                ' RemoveAt raises RowsRemoved, so AbilitaDisabilitaPulsanteAssociazioni runs
                ' first; CancellaAssociazioniNonCollegate and then ControllaErrori follow in that
                ' order.
                GrigliaDDT.Rows.RemoveAt(GrigliaDDT.CurrentRow.Index)

                '**** Richiamo ControllaErrori perchè devo eliminare solo ciò che ha rimosso senza toccare ciò che c'è sopra a chiamare la funzione.
                CancellaAssociazioniNonCollegate()
                ControllaErrori()
            End If
        End If

        ' Reached on both the delete path and a click anywhere else, so a click never leaves a
        ' visible selection behind.
        GrigliaDDT.ClearSelection()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Clears every DDT row after confirmation. RowCount = 0 is allowed because
    ''' DimensionaGrigliaDDT left the grid unbound, and it raises RowsRemoved just as a single
    ''' delete does. The inputs are then emptied and the same CancellaAssociazioniNonCollegate and
    ''' ControllaErrori sequence runs.
    ''' </summary>
    Private Sub CancellaTuttoDDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancellaTuttoDDT.Click
        If MsgBox("Attenzione, eliminare tutti i riferimenti ai D.D.T.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            GrigliaDDT.RowCount = 0
            PulisciCampiDDT()

            '**** Richiamo ControllaErrori perchè devo eliminare solo ciò che ha rimosso senza toccare ciò che c'è sopra a chiamare la funzione.
            CancellaAssociazioniNonCollegate()
            ControllaErrori()

            GrigliaDDT.ClearSelection()
        End If
    End Sub
#End Region
#Region "Inserisci la riga sopra"
    ''' <summary>
    ''' Adds a DDT row from NumeroDDT and DataDDT. The checks run in this order: the number is not
    ''' blank, the date is accepted by IsDateCris, and the number is not already in column 1. The
    ''' first failure shows a message, moves focus to the field concerned and leaves the grid
    ''' unchanged.
    ''' </summary>
    Private Sub InserisciDDT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InserisciDDT.Click
        'Controllo il campo in cui immetto il numero del D.D.T.
        If Trim(NumeroDDT.Text) = "" Then
            MsgBox("Valorizzare il numero D.D.T.", MsgBoxStyle.Critical)
            NumeroDDT.Focus()
            Exit Sub

            'Controllo il campo in cui immetto la data del D.D.T.
        ElseIf Not IsDateCris(DataDDT.Text) Then
            MsgBox("Valorizzare la data del D.D.T.", MsgBoxStyle.Critical)
            DataDDT.SelectAll()
            DataDDT.Focus()
            Exit Sub
        Else
            'Variabili d'appoggio
            Dim conta As Integer

            'Controllo se il numero inserito esiste già
            For conta = 0 To GrigliaDDT.RowCount - 1
                ' String comparison between the trimmed input and each row's formatted column 1;
                ' stored numbers are trimmed too, so " 12" matches "12", but "012" does not.
                If Trim(NumeroDDT.Text) = GrigliaDDT.Rows(conta).Cells(1).FormattedValue Then
                    MsgBox("Esiste già il numero inserito!", MsgBoxStyle.Critical)
                    NumeroDDT.Focus() : Exit Sub
                End If
            Next

            ' Rows.Add appends at the end, so RowCount - 1 is the new row. RowsAdded fires here,
            ' before the cells are filled.
            GrigliaDDT.Rows.Add()
            ' The date is parsed by DateValue and stored in the regional short date format, not as
            ' typed, so every row holds its date in the same form.
            GrigliaDDT.Rows(GrigliaDDT.RowCount - 1).Cells(0).Value = FormatDateTime(DateValue(DataDDT.Text), DateFormat.ShortDate)
            GrigliaDDT.Rows(GrigliaDDT.RowCount - 1).Cells(1).Value = Trim(NumeroDDT.Text)

            PulisciCampiDDT()

            ' After the inputs are cleared, ControllaErrori runs again and focus returns to
            ' DataDDT, ready for the next date-then-number entry.
            ControllaErrori()

            DataDDT.Focus()

            GrigliaDDT.ClearSelection()
        End If
    End Sub
#End Region
#Region "Non ammette la selezione con il doppio click"
    ''' <summary>
    ''' A double click clears any selection, so rows cannot be selected that way.
    ''' </summary>
    Private Sub GrigliaDDT_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaDDT.DoubleClick
        GrigliaDDT.ClearSelection()
    End Sub
#End Region
#End Region
#Region "Assegnamento automatica del tasto inserisci"
    Private Sub NumeroDDT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroDDT.KeyPress
        Dim Codice As Short = Asc(e.KeyChar)
        If Codice = 13 Then
            ' Enter in NumeroDDT calls the insert handler directly. "" and AcceptButton only fill
            ' its sender and e parameters, which InserisciDDT_Click never reads. Unlike the date
            ' field, Handled is not set here.
            InserisciDDT_Click("", AcceptButton)
        End If
    End Sub
#End Region

#Region "Data DDT"
#Region "Transformazione della data inserita"
    ''' <summary>
    ''' Enter converts the text with ConvertiInDataSenzaMsgbox, empties the field if IsDateCris
    ''' rejects the result, and moves focus on to NumeroDDT; other keys pass through unchanged.
    ''' </summary>
    Private Sub DataDDT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataDDT.KeyPress

        'Trasformo i caratteri digitati dall'utente
        Dim Codice As Short = Asc(e.KeyChar)

        If Codice = 13 Then
            DataDDT.Text = ConvertiInDataSenzaMsgbox(DataDDT.Text)

            'Imposto il focus al campo successivo
            If Not (IsDateCris(DataDDT.Text)) Then
                DataDDT.Text = ""
            End If

            NumeroDDT.Focus()
        End If

        Dim c As Integer = Convert.ToInt32(e.KeyChar) 'In questo modo elimino il problema generato dal fatto che quando si preme invio emetteva un suono.
        ' Enum.Parse returns Keys.Return (13) as an Object and the comparison is late-bound, so
        ' Handled is True only for the Enter character; every other key still reaches the text
        ' box.
        e.Handled = (c = [Enum].Parse(GetType(Keys), Keys.Return.ToString))
    End Sub
#End Region
#Region "Selezione della data con il doppio click"
    ''' <summary>
    ''' The global g_DataSelezionata carries the date both ways. It is seeded with the current text,
    ''' F_Calendario is shown modally, and a non-empty value left in it afterwards replaces the
    ''' field. An empty value leaves the field as it was.
    ''' </summary>
    Private Sub DataDDT_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataDDT.DoubleClick
        ' Errors while showing the dialog or copying the value are suppressed by Resume Next.
        On Error Resume Next

        g_DataSelezionata = DataDDT.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            DataDDT.Text = g_DataSelezionata
        End If

        On Error GoTo 0
    End Sub

#End Region
#Region "Perdita di focus"
    ''' <summary>
    ''' Leaving the field applies the same conversion and clearing as Enter, so once focus moves
    ''' away DataDDT holds either a date IsDateCris accepts or nothing.
    ''' </summary>
    Private Sub DataDDT_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DataDDT.LostFocus
        DataDDT.Text = ConvertiInDataSenzaMsgbox(DataDDT.Text)
        If Not IsDateCris(DataDDT.Text) Then
            DataDDT.Text = ""
        End If
    End Sub
#End Region
#End Region
#Region "DataGridView DDT"
    ''' <summary>
    ''' Clears the selection unless the current cell is in the button column. Together with
    ''' SelectionChanged, this means a selection survives only on the column 2 cell, the case
    ''' GrigliaDDT_Click looks for.
    ''' </summary>
    Private Sub GrigliaDDT_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaDDT.MouseUp
        If GrigliaDDT.CurrentCellAddress.X <> 2 Then
            GrigliaDDT.ClearSelection()
        End If
    End Sub
    Private Sub GrigliaDDT_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaDDT.SelectionChanged
        If GrigliaDDT.CurrentCellAddress.X <> 2 Then
            GrigliaDDT.ClearSelection()
        End If
    End Sub
#End Region
#Region "Abilita disabilita pulsante DDT"
    ''' <summary>
    ''' Every change in row count re-runs AbilitaDisabilitaPulsanteAssociazioni, whether it comes
    ''' from Rows.Add, RemoveAt or RowCount = 0.
    ''' </summary>
    Private Sub GrigliaDDT_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles GrigliaDDT.RowsAdded
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub

    Private Sub GrigliaDDT_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles GrigliaDDT.RowsRemoved
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
#End Region
#End Region

#Region "BLOCCO 04 Altri dati gestionali"
#Region "CIG, CUP, ID CodiceCommessaConvenzione OrdinativoDiAcquisto"
#Region "Pulisci campi Ordini"
    ''' <summary>
    ''' Empties all five order input fields; called after an insert and after the grid is cleared.
    ''' </summary>
    Public Sub PulisciCampiOrdini()
        DataOrdini.Text = ""
        NumeroOrdine.Text = ""
        CodiceCommessaOrdini.Text = ""
        CodiceCUPOrdini.Text = ""
        CodiceCIGOrdini.Text = ""
    End Sub
#End Region
#Region "DataGridView"
#Region "Dimensiona Ordini"
    ''' <summary>
    ''' Same rebuild as DimensionaGrigliaDDT, with six fixed columns: 0 date, 1 number, 2 codice
    ''' commessa/convenzione, 3 CUP, 4 CIG and 5 image button. Index 5 is hard-coded in the cursor,
    ''' click and selection handlers, and InserisciOrdini_Click writes cells 0 to 4 by position.
    ''' </summary>
    Public Sub DimensionaGrigliaOrdini()
        GrigliaOrdini.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        GrigliaOrdini.DefaultCellStyle.ForeColor = Color.Black

        GrigliaOrdini.Visible = False

        GrigliaOrdini.DataSource = Nothing
        GrigliaOrdini.RowCount = 1
        GrigliaOrdini.ColumnCount = 0

        GrigliaOrdini.Refresh()

        Dim ColDataOrdine As New DataGridViewTextBoxColumn
        ColDataOrdine.HeaderText = "Data"
        ColDataOrdine.Width = DataOrdini.Width

        Dim ColNumeroOrdine As New DataGridViewTextBoxColumn
        ColNumeroOrdine.HeaderText = "N°"
        ColNumeroOrdine.Width = NumeroOrdine.Width

        Dim ColIDCodiceCommessaConvenzione As New DataGridViewTextBoxColumn
        ColIDCodiceCommessaConvenzione.HeaderText = "Codice Commessa / Convenzione"
        ' Three pixels wider than its input box, while the other columns copy their box width
        ' exactly.
        ColIDCodiceCommessaConvenzione.Width = CodiceCommessaOrdini.Width + 3

        Dim ColCUP As New DataGridViewTextBoxColumn
        ColCUP.HeaderText = "Cod. CUP"
        ColCUP.Width = CodiceCUPOrdini.Width

        Dim ColCIG As New DataGridViewTextBoxColumn
        ColCIG.HeaderText = "Cod. CIG"
        ColCIG.Width = CodiceCIGOrdini.Width

        Dim bottone As New DataGridViewImageColumn
        bottone.Image = PulsantePerImmagine.Image
        bottone.DataPropertyName = ""
        bottone.HeaderText = ""
        bottone.Name = ""
        bottone.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Here the button column takes the width of CancellaTuttoOrdini instead of filling the
        ' remaining space as in the DDT grid.
        bottone.Width = CancellaTuttoOrdini.Width

        GrigliaOrdini.Columns.Insert(0, ColDataOrdine)
        GrigliaOrdini.Columns.Insert(1, ColNumeroOrdine)
        GrigliaOrdini.Columns.Insert(2, ColIDCodiceCommessaConvenzione)
        GrigliaOrdini.Columns.Insert(3, ColCUP)
        GrigliaOrdini.Columns.Insert(4, ColCIG)
        GrigliaOrdini.Columns.Insert(5, bottone)

        For i = 0 To (GrigliaOrdini.ColumnCount - 1)
            GrigliaOrdini.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaOrdini.Visible = True
        GrigliaOrdini.ClearSelection()
    End Sub
#End Region
#Region "stile cursore sopra il bottone"
    Private Sub GrigliaOrdini_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaOrdini.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaOrdini_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaOrdini.CellMouseMove
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region
#Region "Tasto DX per cancellare la cella"
    ''' <summary>
    ''' Same single-row delete as GrigliaDDT_Click, but for column 5: confirmation, then RemoveAt
    ''' (which raises RowsRemoved), then CancellaAssociazioniNonCollegate and ControllaErrori in
    ''' that order.
    ''' </summary>
    Private Sub GrigliaOrdini_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaOrdini.Click
        'Cancella la riga
        On Error Resume Next

        Dim CellaCorrente As Point = GrigliaOrdini.CurrentCellAddress

        If CellaCorrente.X = 5 And ControllaSeEsisteUnaRigaSelezionata(GrigliaOrdini.Name.ToString) Then
            If MsgBox("Attenzione, eliminare l'ordine?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                GrigliaOrdini.ClearSelection()
                Exit Sub
            Else
                GrigliaOrdini.Rows.RemoveAt(GrigliaOrdini.CurrentRow.Index)

                '**** Richiamo ControllaErrori perchè devo eliminare solo ciò che ha rimosso senza toccare ciò che c'è sopra a chiamare la funzione.
                CancellaAssociazioniNonCollegate()
                ControllaErrori()
            End If
        End If

        GrigliaOrdini.ClearSelection()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' After confirmation, clears all order rows and the five inputs, then runs the same cleanup
    ''' sequence.
    ''' </summary>
    Private Sub CancellaTuttoOrdini_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancellaTuttoOrdini.Click
        If MsgBox("Attenzione, eliminare tutti gli ordini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            GrigliaOrdini.RowCount = 0
            PulisciCampiOrdini()

            '**** Richiamo ControllaErrori perchè devo eliminare solo ciò che ha rimosso senza toccare ciò che c'è sopra a chiamare la funzione.
            CancellaAssociazioniNonCollegate()
            ControllaErrori()

            GrigliaOrdini.ClearSelection()
        End If
    End Sub
#End Region
#Region "Inserisci la riga sopra"
    ''' <summary>
    ''' Only the order number is required. A date IsDateCris rejects is not refused: the field is
    ''' emptied and the row is stored with a blank date. It is called from CodiceCIGOrdini_KeyPress
    ''' when Enter is pressed.
    ''' </summary>
    Private Sub InserisciOrdini_Click(ByVal sender As Object, ByVal e As EventArgs)
        'Controllo il campo in cui immetto il numero dell'Ordine
        If Trim(NumeroOrdine.Text) = "" Then
            MsgBox("Valorizzare il numero ordine!", MsgBoxStyle.Critical)
            NumeroOrdine.Focus()
            Exit Sub
        Else
            'Controllo il campo in cui immetto la data dell'Ordine facoltativo - non lo faccio inserire
            If Not IsDateCris(DataOrdini.Text) Then
                DataOrdini.Text = ""
            End If

            'Variabili d'appoggio
            Dim conta As Integer

            'Controllo se il numero inserito esiste già
            For conta = 0 To GrigliaOrdini.RowCount - 1
                ' Same trimmed string comparison against column 1 as for DDT numbers. Only the
                ' number decides duplicates, so two orders with the same number but different
                ' codes are refused.
                If Trim(NumeroOrdine.Text) = GrigliaOrdini.Rows(conta).Cells(1).FormattedValue Then
                    MsgBox("Esiste già il numero inserito!", MsgBoxStyle.Critical)
                    NumeroOrdine.Focus() : Exit Sub
                End If
            Next

            GrigliaOrdini.Rows.Add()
            ' The date goes in as trimmed text and is not reformatted through DateValue as in the
            ' DDT grid, so it keeps the form it was typed in; cells 2 to 4 may be empty.
            GrigliaOrdini.Rows(GrigliaOrdini.RowCount - 1).Cells(0).Value = Trim(DataOrdini.Text)
            GrigliaOrdini.Rows(GrigliaOrdini.RowCount - 1).Cells(1).Value = Trim(NumeroOrdine.Text)
            GrigliaOrdini.Rows(GrigliaOrdini.RowCount - 1).Cells(2).Value = Trim(CodiceCommessaOrdini.Text)
            GrigliaOrdini.Rows(GrigliaOrdini.RowCount - 1).Cells(3).Value = Trim(CodiceCUPOrdini.Text)
            GrigliaOrdini.Rows(GrigliaOrdini.RowCount - 1).Cells(4).Value = Trim(CodiceCIGOrdini.Text)

            PulisciCampiOrdini()

            ControllaErrori()

            DataOrdini.Focus()

            GrigliaOrdini.ClearSelection()
        End If
    End Sub
#End Region
#Region "Non ammette la selezione con il doppio click"
    Private Sub GrigliaOrdini_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaOrdini.DoubleClick
        GrigliaOrdini.ClearSelection()
    End Sub
#End Region
#End Region
#Region "Assegnamento automatica del tasto inserisci"
    ''' <summary>
    ''' Enter moves along the order fields in a fixed chain: DataOrdini, NumeroOrdine,
    ''' CodiceCommessaOrdini, CodiceCUPOrdini, CodiceCIGOrdini. Enter in the last field inserts the
    ''' row. Each step before the last marks the Enter character as handled.
    ''' </summary>
    Private Sub NumeroOrdine_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Codice As Short = Asc(e.KeyChar)
        If Codice = 13 Then
            CodiceCommessaOrdini.Focus()
        End If

        Dim c As Integer = Convert.ToInt32(e.KeyChar) 'In questo modo elimino il problema generato dal fatto che quando si preme invio emetteva un suono.
        e.Handled = (c = [Enum].Parse(GetType(Keys), Keys.Return.ToString))
    End Sub

    Private Sub CodiceCommessaOrdini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCommessaOrdini.KeyPress
        Dim Codice As Short = Asc(e.KeyChar)
        If Codice = 13 Then
            CodiceCUPOrdini.Focus()
        End If

        Dim c As Integer = Convert.ToInt32(e.KeyChar) 'In questo modo elimino il problema generato dal fatto che quando si preme invio emetteva un suono.
        e.Handled = (c = [Enum].Parse(GetType(Keys), Keys.Return.ToString))
    End Sub

    Private Sub CodiceCUPOrdini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCUPOrdini.KeyPress
        Dim Codice As Short = Asc(e.KeyChar)
        If Codice = 13 Then
            CodiceCIGOrdini.Focus()
        End If

        Dim c As Integer = Convert.ToInt32(e.KeyChar) 'In questo modo elimino il problema generato dal fatto che quando si preme invio emetteva un suono.
        e.Handled = (c = [Enum].Parse(GetType(Keys), Keys.Return.ToString))
    End Sub

    Private Sub CodiceCIGOrdini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceCIGOrdini.KeyPress
        Dim Codice As Short = Asc(e.KeyChar)
        If Codice = 13 Then
            ' Unlike the earlier fields in the chain, Enter here does not set Handled. "" and
            ' AcceptButton only fill the sender and e parameters, which InserisciOrdini_Click
            ' never reads.
            InserisciOrdini_Click("", AcceptButton)
        End If
    End Sub
#End Region
#End Region

#Region "BLOCCO 04 Altri dati gestionali"
#Region "CUP, OrdinativoDiAcquisto"
#Region "DataGridView"
    ''' <summary>
    ''' As for GrigliaDDT, a selection is kept only when the current cell is in the button column,
    ''' here index 5.
    ''' </summary>
    Private Sub GrigliaOrdini_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaOrdini.MouseUp
        If GrigliaOrdini.CurrentCellAddress.X <> 5 Then
            GrigliaOrdini.ClearSelection()
        End If
    End Sub
    Private Sub GrigliaOrdini_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaOrdini.SelectionChanged
        If GrigliaOrdini.CurrentCellAddress.X <> 5 Then
            GrigliaOrdini.ClearSelection()
        End If
    End Sub
#End Region
#Region "Abilita disabilita pulsante"
    ''' <summary>
    ''' Same as for GrigliaDDT: every addition or removal of order rows re-runs
    ''' AbilitaDisabilitaPulsanteAssociazioni.
    ''' </summary>
    Private Sub GrigliaOrdini_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles GrigliaOrdini.RowsAdded
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub

    Private Sub GrigliaOrdini_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles GrigliaOrdini.RowsRemoved
        AbilitaDisabilitaPulsanteAssociazioni()
    End Sub
#End Region
#End Region

#Region "Data Ordini"
    ''' <summary>
    ''' Same Enter handling as DataDDT_KeyPress, but focus goes to NumeroOrdine, the next link in
    ''' the order chain.
    ''' </summary>
    Private Sub DataOrdini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'Trasformo i caratteri digitati dall'utente
        Dim Codice As Short = Asc(e.KeyChar)

        If Codice = 13 Then
            DataOrdini.Text = ConvertiInDataSenzaMsgbox(DataOrdini.Text)

            'Imposto il focus al campo successivo
            If Not (IsDateCris(DataOrdini.Text)) Then
                DataOrdini.Text = ""
            End If

            NumeroOrdine.Focus()
        End If

        Dim c As Integer = Convert.ToInt32(e.KeyChar) 'In questo modo elimino il problema generato dal fatto che quando si preme invio emetteva un suono.
        e.Handled = (c = [Enum].Parse(GetType(Keys), Keys.Return.ToString))
    End Sub

    ''' <summary>
    ''' Same calendar round trip through g_DataSelezionata as DataDDT_DoubleClick, writing to
    ''' DataOrdini.
    ''' </summary>
    Private Sub DataOrdini_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next

        g_DataSelezionata = DataOrdini.Text
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then
            DataOrdini.Text = g_DataSelezionata
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same conversion as on Enter. An empty DataOrdini is accepted because InserisciOrdini_Click
    ''' treats the date as optional.
    ''' </summary>
    Private Sub DataOrdini_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        DataOrdini.Text = ConvertiInDataSenzaMsgbox(DataOrdini.Text)
        If Not IsDateCris(DataOrdini.Text) Then
            DataOrdini.Text = ""
        End If
    End Sub
#End Region
#End Region

#Region "BLOCCO 04 Altri dati gestionali"
#Region "CIG, CUP, ID CodiceCommessaConvenzione Contratto"
#Region "DataGridView"
#Region "Dimensiona Contratto"
    ''' <summary>
    ''' Empties the five contratto input fields; CancellaTuttoContratto_Click calls it after
    ''' clearing the grid.
    ''' </summary>
    Public Sub PulisciCampiContratto()
        DataContratto.Text = ""
        NumeroContratto.Text = ""
        CodiceCommessaContratto.Text = ""
        CodiceCUPContratto.Text = ""
        CodiceCIGContratto.Text = ""
    End Sub
    ''' <summary>
    ''' Same six-column layout as the order grid, sized from the contratto input boxes; column 5 is
    ''' the image button that GrigliaContratto_CellMouseMove and GrigliaContratto_Click look for.
    ''' </summary>
    Public Sub DimensionaGrigliaContratto()
        GrigliaContratto.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        GrigliaContratto.DefaultCellStyle.ForeColor = Color.Black

        GrigliaContratto.Visible = False

        GrigliaContratto.DataSource = Nothing
        GrigliaContratto.RowCount = 1
        GrigliaContratto.ColumnCount = 0

        GrigliaContratto.Refresh()

        Dim ColDataContratto As New DataGridViewTextBoxColumn
        ColDataContratto.HeaderText = "Data"
        ColDataContratto.Width = DataContratto.Width

        Dim ColNumeroContratto As New DataGridViewTextBoxColumn
        ColNumeroContratto.HeaderText = "N°"
        ColNumeroContratto.Width = NumeroContratto.Width

        Dim ColIDCodiceCommessaConvenzione As New DataGridViewTextBoxColumn
        ColIDCodiceCommessaConvenzione.HeaderText = "Codice Commessa / Convenzione"
        ColIDCodiceCommessaConvenzione.Width = CodiceCommessaContratto.Width + 3

        Dim ColCUP As New DataGridViewTextBoxColumn
        ColCUP.HeaderText = "Cod. CUP"
        ColCUP.Width = CodiceCUPContratto.Width

        Dim ColCIG As New DataGridViewTextBoxColumn
        ColCIG.HeaderText = "Cod. CIG"
        ColCIG.Width = CodiceCIGContratto.Width

        Dim bottone As New DataGridViewImageColumn
        bottone.Image = PulsantePerImmagine.Image
        bottone.DataPropertyName = ""
        bottone.HeaderText = ""
        bottone.Name = ""
        bottone.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        bottone.Width = CancellaTuttoContratto.Width

        GrigliaContratto.Columns.Insert(0, ColDataContratto)
        GrigliaContratto.Columns.Insert(1, ColNumeroContratto)
        GrigliaContratto.Columns.Insert(2, ColIDCodiceCommessaConvenzione)
        GrigliaContratto.Columns.Insert(3, ColCUP)
        GrigliaContratto.Columns.Insert(4, ColCIG)
        GrigliaContratto.Columns.Insert(5, bottone)

        For i = 0 To (GrigliaContratto.ColumnCount - 1)
            GrigliaContratto.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        GrigliaContratto.Visible = True
        GrigliaContratto.ClearSelection()
    End Sub
#End Region
#Region "stile cursore sopra il bottone"
    Private Sub GrigliaContratto_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrigliaContratto.CellMouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaContratto_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrigliaContratto.CellMouseMove
        ' Hand cursor over column 5, the delete button of GrigliaContratto, in any row including
        ' the header.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
#End Region
#Region "Tasto DX per cancellare la cella"
    ''' <summary>
    ''' Deletes one contratto row when the current cell is in column 5,
    ''' ControllaSeEsisteUnaRigaSelezionata returns True for this grid and the user answers Yes; the
    ''' cleanup calls follow the same order as for the other grids.
    ''' </summary>
    Private Sub GrigliaContratto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GrigliaContratto.Click
        'Cancella la riga
        On Error Resume Next

        Dim CellaCorrente As Point = GrigliaContratto.CurrentCellAddress

        If CellaCorrente.X = 5 And ControllaSeEsisteUnaRigaSelezionata(GrigliaContratto.Name.ToString) Then
            If MsgBox("Attenzione, eliminare il contratto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                GrigliaContratto.ClearSelection()
                Exit Sub
            Else
                GrigliaContratto.Rows.RemoveAt(GrigliaContratto.CurrentRow.Index)

                '**** Richiamo ControllaErrori perchè devo eliminare solo ciò che ha rimosso senza toccare ciò che c'è sopra a chiamare la funzione.
                CancellaAssociazioniNonCollegate()
                ControllaErrori()
            End If
        End If

        GrigliaContratto.ClearSelection()

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' After confirmation, clears every contratto row and the contratto inputs, then runs
    ''' CancellaAssociazioniNonCollegate followed by ControllaErrori.
    ''' </summary>
    Private Sub CancellaTuttoContratto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancellaTuttoContratto.Click
        If MsgBox("Attenzione, eliminare tutti i contratti?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        Else
            GrigliaContratto.RowCount = 0
            PulisciCampiContratto()

            '**** Richiamo ControllaErrori perchè devo eliminare solo ciò che ha rimosso senza toccare ciò che c'è sopra a chiamare la funzione.
            CancellaAssociazioniNonCollegate()
            ControllaErrori()

            GrigliaContratto.ClearSelection()
        End If
    End Sub
#End Region
#End Region
#End Region
#End Region
#End Region
End Class
