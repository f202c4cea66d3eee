' Handles the free-text sections of the document form: the section editor, its side list, two
' placeholder labels, and three toggles for extra columns in the Righe grid. Each section is one
' slot of the 1-based array VRigaOFT, with six columns: plain text, quantity, unit price, VAT
' code, line total and RTF. ScrollBarRigheOFT.Maximum is the section count and its Value is the
' section being edited. Editor events write the controls into the current slot through
' InserisciRigaInvettoreOFT, and scroll changes read the slot back through CaricaRigaOFT. The flag
' NonInserireRigaInvettoreOFT stops loading or clearing the controls from writing back into the
' array.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns off the other toggles and GroupBox27 while the grid is rebuilt, then puts focus on the
    ''' warehouse column of the first row, or on the first cell of the last row when unchecked. The
    ''' other options come back only when this one is unchecked, so only one display option can be
    ''' active at a time. Righe must have at least one row for the cell lookup.
    ''' </summary>
    Private Sub VisualizzaMagazziniInRighe_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaMagazziniInRighe.MouseUp
        VisualizzaSeriali.Enabled = False
        VisualizzaLotti.Enabled = False
        GroupBox27.Enabled = False
        DimensionaGrigliaRighe()
        If VisualizzaMagazziniInRighe.Checked Then
            Me.Righe.Focus()
            Me.Righe.CurrentCell = Righe(NumColCodiceMagazzino, 0)
        Else
            Me.Righe.Focus()
            Me.Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
        End If
        If VisualizzaMagazziniInRighe.Checked = False Then
            VisualizzaSeriali.Enabled = True
            VisualizzaLotti.Enabled = True
            GroupBox27.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the warehouse toggle, but focus goes to the serial-number column when
    ''' checked.
    ''' </summary>
    Private Sub VisualizzaSeriali_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaSeriali.MouseUp
        VisualizzaMagazziniInRighe.Enabled = False
        VisualizzaLotti.Enabled = False
        GroupBox27.Enabled = False
        DimensionaGrigliaRighe()
        If VisualizzaSeriali.Checked Then
            Me.Righe.Focus()
            Me.Righe.CurrentCell = Righe(NumColSeriale, 0)
        Else
            Me.Righe.Focus()
            Me.Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
        End If
        If VisualizzaSeriali.Checked = False Then
            VisualizzaMagazziniInRighe.Enabled = True
            VisualizzaLotti.Enabled = True
            GroupBox27.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Same pattern for lots, except that GroupBox27 is neither disabled nor re-enabled here.
    ''' </summary>
    Private Sub VisualizzaLotti_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaLotti.MouseUp
        VisualizzaSeriali.Enabled = False
        VisualizzaMagazziniInRighe.Enabled = False
        DimensionaGrigliaRighe()
        If VisualizzaLotti.Checked Then
            Me.Righe.Focus()
            Me.Righe.CurrentCell = Righe(NumColNumeroLotto, 0)
        Else
            Me.Righe.Focus()
            Me.Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
        End If
        If VisualizzaLotti.Checked = False Then
            VisualizzaMagazziniInRighe.Enabled = True
            VisualizzaSeriali.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Builds a ClassTimer with a hint about document numbering. The timer is then stopped and
    ''' disabled, so each start produces exactly one tick.
    ''' </summary>
    Private Sub TimerTooltipNumerazione_Tick(sender As Object, e As System.EventArgs) Handles TimerTooltipNumerazione.Tick
        Dim Timer As New ClassTimer("Numerazione Documenti", "Inserire il numero da cui si intende iniziare...", Me, 310, 25, 30000)
        TimerTooltipNumerazione.Stop()
        TimerTooltipNumerazione.Enabled = False
    End Sub


    ''' <summary>
    ''' The label sits over the empty subject box as a placeholder. Clicking it hides the label and
    ''' gives the box focus.
    ''' </summary>
    Private Sub LabelCopriOggetto_Click(sender As Object, e As System.EventArgs) Handles LabelCopriOggettoOFT.Click
        LabelCopriOggettoOFT.Visible = False
        OggettoOFT.Focus()
    End Sub

    Private Sub OggettoOFT_LostFocus(sender As Object, e As System.EventArgs) Handles OggettoOFT.LostFocus

        ' Trim makes a box holding only spaces count as empty, so the placeholder comes back.
        If Trim(OggettoOFT.Text) = "" Then LabelCopriOggettoOFT.Visible = True Else LabelCopriOggettoOFT.Visible = False

    End Sub


    ''' <summary>
    ''' Placeholder behaviour for the notes box, matching the subject box.
    ''' </summary>
    Private Sub LabelCopriAnnotazioni_Click(sender As Object, e As System.EventArgs) Handles LabelCopriAnnotazioniOFT.Click
        LabelCopriAnnotazioniOFT.Visible = False
        AnnotazioniOFT.Focus()
    End Sub

    Private Sub AnnotazioniOFT_LostFocus(sender As Object, e As System.EventArgs) Handles AnnotazioniOFT.LostFocus

        If Trim(AnnotazioniOFT.Text) = "" Then LabelCopriAnnotazioniOFT.Visible = True Else LabelCopriAnnotazioniOFT.Visible = False
    End Sub

    Private Sub OggettoOFT_GotFocus(sender As Object, e As System.EventArgs) Handles OggettoOFT.GotFocus
        LabelCopriOggettoOFT.Visible = False
    End Sub

    'Questa linea serve ad accorgersi di modifiche in memoria prima di uscire dal documento
    Private Sub OggettoOFT_TextChanged(sender As Object, e As System.EventArgs) Handles OggettoOFT.TextChanged
        ' The label is updated only when the box lacks focus, which means the text was set by
        ' code, for example while loading or clearing. While the user types, GotFocus has already
        ' hidden the label.
        Modificato = True
        'Se l'utente sta scrivendo dentro il campo non facciamo nulla

        If OggettoOFT.Focused = False Then
            If Trim(OggettoOFT.Text) = "" Then LabelCopriOggettoOFT.Visible = True Else LabelCopriOggettoOFT.Visible = False
        End If
    End Sub


    Private Sub AnnotazioniOFT_TextChanged(sender As Object, e As System.EventArgs) Handles AnnotazioniOFT.TextChanged
        ' Same dirty-marking and placeholder logic as OggettoOFT_TextChanged.
        Modificato = True
        'Se l'utente sta scrivendo dentro il campo non facciamo nulla

        If AnnotazioniOFT.Focused = False Then
            If Trim(AnnotazioniOFT.Text) = "" Then LabelCopriAnnotazioniOFT.Visible = True Else LabelCopriAnnotazioniOFT.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the section list as an unbound grid with two columns: a 20-pixel marker column and
    ''' a name column that fills the rest. For example, a grid 200 pixels wide gives 200 - 20 - 3 =
    ''' 177 pixels for the name. The grid is hidden and unbound first so the columns can be replaced
    ''' while it is empty.
    ''' </summary>
    Public Sub DimensionaGrigliaOFT()
        GrigliaOFT.Visible = False
        GrigliaOFT.DataSource = Nothing
        GrigliaOFT.RowCount = 0
        GrigliaOFT.ColumnCount = 0
        GrigliaOFT.Refresh()

        Dim Col As New DataGridViewTextBoxColumn
        Col.HeaderText = ""
        Col.DefaultCellStyle.SelectionForeColor = ColoreSelezioneSezione.BackColor
        Col.Width = 20

        Dim Col2 As New DataGridViewTextBoxColumn
        Col2.HeaderText = ""
        Col2.DefaultCellStyle.SelectionForeColor = ColoreSelezioneSezione.BackColor
        Col2.Width = GrigliaOFT.Width - Col.Width - 3

        Me.GrigliaOFT.Columns.Insert(0, Col)
        Me.GrigliaOFT.Columns.Insert(1, Col2)

        For y = 0 To GrigliaOFT.ColumnCount - 1
            GrigliaOFT.Columns(y).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        GrigliaOFT.ColumnHeadersVisible = False
        GrigliaOFT.Visible = True
        GrigliaOFT.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs only when ModelloX is checked; otherwise the list is left as it is. It adds one row per
    ''' section, up to ScrollBarRigheOFT.Maximum, each labelled NomeRigaOFT plus a 1-based number.
    ''' With Maximum 3 the rows end in 1, 2 and 3. It then marks the current section.
    ''' </summary>
    Public Sub AggiornaGrigliaOFT()
        If ModelloX.Checked = False Then
            Exit Sub
        End If

        GrigliaOFT.RowCount = 0
        For t = 0 To ScrollBarRigheOFT.Maximum - 1
            GrigliaOFT.Rows.Add()
            GrigliaOFT.Rows(GrigliaOFT.RowCount - 1).Cells(1).Value = NomeRigaOFT + " " + (t + 1).ToString
        Next t
        ColoraSezioniOFT()
    End Sub

    ''' <summary>
    ''' First paints every row dark grey and blanks the marker. It then puts "«" and the selection
    ''' colour on row Value - 1, because the scroll value is 1-based and grid rows are 0-based.
    ''' Value must not exceed the row count. The early exit covers an empty grid.
    ''' </summary>
    Public Sub ColoraSezioniOFT()
        For t = 0 To GrigliaOFT.RowCount - 1
            GrigliaOFT.Rows(t).Cells(0).Value = ""
            GrigliaOFT.Item(0, t).Style.ForeColor = Color.FromArgb(64, 64, 64)
            GrigliaOFT.Item(1, t).Style.ForeColor = Color.FromArgb(64, 64, 64)
        Next
        GrigliaOFT.ClearSelection()
        If GrigliaOFT.RowCount = 0 Then Exit Sub
        GrigliaOFT.Rows(ScrollBarRigheOFT.Value - 1).Cells(0).Value = "«"
        GrigliaOFT.Item(0, ScrollBarRigheOFT.Value - 1).Style.ForeColor = ColoreSelezioneSezione.BackColor
        GrigliaOFT.Item(1, ScrollBarRigheOFT.Value - 1).Style.ForeColor = ColoreSelezioneSezione.BackColor
    End Sub

    ''' <summary>
    ''' Fills the VAT combo with a blank first item, so a section can have no code. Then it reads
    ''' codes from VCodiciIva slots 1 to 50 and stops at the first blank one, so the codes must be
    ''' contiguous from slot 1. Any runtime error inside is skipped because of On Error Resume Next.
    ''' </summary>
    Public Sub CaricaComboCodiceIvaOFT()
        On Error Resume Next
        CodiceIvaOFT.Text = ""
        CodiceIvaOFT.Items.Clear()
        CodiceIvaOFT.Items.Add("")

        For t = 1 To 50
            If VCodiciIva(t, 1) <> "" Then
                CodiceIvaOFT.Items.Add(VCodiciIva(t, 1))
            Else
                Exit For
            End If
        Next
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' With a single section this returns False. Otherwise the loop just counts up to Maximum, and
    ''' the result is True when that last slot has empty text. For example, with Maximum 4 it checks
    ''' VRigaOFT(4, 1).
    ''' </summary>
    Public Function UltimaRigaInseriraVuotaOFT() As Boolean
        Dim RigaPiena As Integer
        UltimaRigaInseriraVuotaOFT = False
        If ScrollBarRigheOFT.Maximum = 1 Then Exit Function
        RigaPiena = 0
        For i = 1 To ScrollBarRigheOFT.Maximum
            RigaPiena = RigaPiena + 1
        Next
        If VRigaOFT(RigaPiena, 1) = "" Then UltimaRigaInseriraVuotaOFT = True
    End Function

    ''' <summary>
    ''' Looks in slots 1 to Maximum - 1 for the first one with empty text. It moves every later slot
    ''' up by one and clears the last slot. For example, with Maximum 4 and slot 2 empty, slot 3
    ''' goes to 2, slot 4 goes to 3, and slot 4 is cleared. Maximum itself is left for the caller to
    ''' reduce.
    ''' </summary>
    Public Sub RiordinaRigheOFT()
        'Posto la barra di scorrimento al maximum, si ricompone il dimensionamento dell'array e il valore della barra di scorrimento coerentemente 
        'Se c'è una riga vuota la cancella e ri-aggiusta tutte le altre righe di conseguenza

        Dim RigaVuota As Integer
        If ScrollBarRigheOFT.Maximum = 1 Then
            Exit Sub
        End If
        RigaVuota = 0
        For i = 1 To ScrollBarRigheOFT.Maximum
            If i <> ScrollBarRigheOFT.Maximum Then
                If VRigaOFT(i, 1) = "" Then RigaVuota = i : Exit For
            End If
        Next
        'Se riga vuota diverso da zero signfica che  c'è una riga da cancellare
        For i = RigaVuota To ScrollBarRigheOFT.Maximum
            If i <> ScrollBarRigheOFT.Maximum Then
                VRigaOFT(i, 1) = VRigaOFT(i + 1, 1)
                VRigaOFT(i, 2) = VRigaOFT(i + 1, 2)
                VRigaOFT(i, 3) = VRigaOFT(i + 1, 3)
                VRigaOFT(i, 4) = VRigaOFT(i + 1, 4)
                VRigaOFT(i, 5) = VRigaOFT(i + 1, 5)
                VRigaOFT(i, 6) = VRigaOFT(i + 1, 6)
            Else
                VRigaOFT(i, 1) = "" : VRigaOFT(i, 2) = "" : VRigaOFT(i, 3) = "" : VRigaOFT(i, 4) = "" : VRigaOFT(i, 5) = "" : VRigaOFT(i, 6) = ""
            End If
        Next
        AggiornaGrigliaOFT()

    End Sub

    ''' <summary>
    ''' Clears all six columns of slots 1 to 100, the range of slots this code uses.
    ''' </summary>
    Public Sub PulisciVRigheOFT()
        For t = 1 To 100
            VRigaOFT(t, 1) = "" : VRigaOFT(t, 2) = "" : VRigaOFT(t, 3) = "" : VRigaOFT(t, 4) = "" : VRigaOFT(t, 5) = "" : VRigaOFT(t, 6) = ""
        Next
    End Sub

    ''' <summary>
    ''' Resets to a single empty section: the scroll bar range and value all become 1, the array is
    ''' wiped, and the editor is cleared. Clearing the two boxes raises their TextChanged handlers,
    ''' which set Modificato.
    ''' </summary>
    Public Sub PulisciCampiRigheOFT()
        OggettoOFT.Text = ""
        AnnotazioniOFT.Text = ""

        ScrollBarRigheOFT.Maximum = 1
        ScrollBarRigheOFT.Minimum = 1
        ScrollBarRigheOFT.Value = 1

        PulisciVRigheOFT()
        PulisciRigaOFT(0)
        AggiornaGrigliaOFT()

    End Sub

    ''' <summary>
    ''' The flag is raised before the controls change, so RigaOFT_TextChanged does not save the
    ''' blank values into the current slot. Zeros are formatted with the document's quantity and
    ''' price decimals. When VRigaTMP is 0, only the controls are cleared and no slot is touched; a
    ''' positive value also clears that slot.
    ''' </summary>
    Public Sub PulisciRigaOFT(VRigaTMP As Integer)
        NonInserireRigaInvettoreOFT = True
        RigaOFT.Rtf = ""

        QtaOFT.Text = FormatNumber(ConvertiInNumero("0"), DecimaliQtaDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        PrezzoUnitarioOFT.Text = FormatNumber(ConvertiInNumero("0"), DecimaliPrezzoDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        CodiceIvaOFT.Text = ""

        NonInserireRigaInvettoreOFT = False

        If VRigaTMP > 0 Then
            VRigaOFT(VRigaTMP, 1) = "" : VRigaOFT(VRigaTMP, 2) = "" : VRigaOFT(VRigaTMP, 3) = "" : VRigaOFT(VRigaTMP, 4) = "" : VRigaOFT(VRigaTMP, 5) = "" : VRigaOFT(VRigaTMP, 6) = ""
        End If
        AggiornaGrigliaOFT()
    End Sub

    ''' <summary>
    ''' After the user confirms, the current section is deleted. The editor then loads whichever
    ''' section the scroll value points to afterwards, and the VAT summary and totals are
    ''' recomputed.
    ''' </summary>
    Private Sub PulsanteCancellaRigaOFT_Click(sender As Object, e As System.EventArgs) Handles PulsanteCancellaRigaOFT.Click
        If MsgBox("Sicuri di voler cancellare la sezione selezionata?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        CancellaRigaOFT(ScrollBarRigheOFT.Value)
        CaricaRigaOFT(ScrollBarRigheOFT.Value)
        CompilaGrigliaIvaOFT()
        CalcolaTotaleOFT()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Works on the scroll bar's current Value. The slot is cleared first. If it was not the last
    ''' slot, RiordinaRigheOFT closes the gap by removing the first section with empty text. That is
    ''' the one just cleared only if no earlier section is blank. Lowering Maximum below Value makes
    ''' the scroll bar clamp Value, which raises ValueChanged.
    ''' </summary>
    Public Sub CancellaRigaOFT(RigaDaCancellareTMP As Integer)
        PulisciRigaOFT(ScrollBarRigheOFT.Value)
        If ScrollBarRigheOFT.Value <> ScrollBarRigheOFT.Maximum Then RiordinaRigheOFT()
        If ScrollBarRigheOFT.Maximum > 1 Then ScrollBarRigheOFT.Maximum = ScrollBarRigheOFT.Maximum - 1
        AggiornaGrigliaOFT()
    End Sub

    ''' <summary>
    ''' Adding is refused when the editor text is blank or the last section is empty, so there are
    ''' never two empty sections at the end.
    ''' </summary>
    Private Sub PulsanteAggiungiRigaOFT_Click(sender As Object, e As System.EventArgs) Handles PulsanteAggiungiRigaOFT.Click
        If Trim(RigaOFT.Text) = "" Or UltimaRigaInseriraVuotaOFT() = True Then
            MsgBox("Attenzione, impossibile aggiungere moduli in quanto l'ultimo modulo è vuoto!", MsgBoxStyle.Exclamation)
            RigaOFT.Focus()
            Exit Sub
        End If
        ' Saves the editor into the current slot. PulisciRigaOFT(0) then clears only the controls,
        ' so the saved slot keeps its data.
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
        PulisciRigaOFT(0)
        GrigliaOFT.Rows.Add()
        GrigliaOFT.Rows(GrigliaOFT.RowCount - 1).Cells(1).Value = NomeRigaOFT + " " + GrigliaOFT.RowCount.ToString
        ' Maximum has to grow before Value is set, because the scroll bar rejects a Value above
        ' Maximum. For example, Maximum 2 becomes 3 and Value becomes 3. This raises ValueChanged,
        ' which loads the new empty slot and moves the marker.
        ScrollBarRigheOFT.Maximum = ScrollBarRigheOFT.Maximum + 1
        ScrollBarRigheOFT.Value = ScrollBarRigheOFT.Maximum
        Modificato = True
        RigaOFT.Focus()
    End Sub

    ''' <summary>
    ''' Every change of the selected section reloads the editor from the array and moves the marker
    ''' in the list.
    ''' </summary>
    Private Sub ScrollBarRigheOFT_ValueChanged(sender As Object, e As System.EventArgs) Handles ScrollBarRigheOFT.ValueChanged
        CaricaRigaOFT(ScrollBarRigheOFT.Value)
        ColoraSezioniOFT()
    End Sub

    ''' <summary>
    ''' Both flags are raised so that setting the controls neither writes back into the array nor
    ''' triggers VAT recalculation. Column 6 holds the RTF. If converting it raises VB error 5,
    ''' "Invalid procedure call or argument", the plain text from column 1 is shown instead. Resume
    ''' Next continues after any error, so the flags are always reset on the way out.
    ''' </summary>
    Public Sub CaricaRigaOFT(RigaDaCaricareTMP As Integer)
        On Error GoTo L0
        NonInserireRigaInvettoreOFT = True
        RigaOFT.Rtf = COnvertiTextToRTF(VRigaOFT(RigaDaCaricareTMP, 6))
        QtaOFT.Text = FormatNumber(ConvertiInNumero(VRigaOFT(RigaDaCaricareTMP, 2)), DecimaliQtaDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        PrezzoUnitarioOFT.Text = FormatNumber(ConvertiInNumero(VRigaOFT(RigaDaCaricareTMP, 3)), DecimaliPrezzoDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        NonFareSelectChangeCodiceIva = True
        CodiceIvaOFT.Text = VRigaOFT(RigaDaCaricareTMP, 4)
        NonFareSelectChangeCodiceIva = False
        NonInserireRigaInvettoreOFT = False
        On Error GoTo 0
        Exit Sub
L0:
        If Err.Number = 5 Then RigaOFT.Text = VRigaOFT(RigaDaCaricareTMP, 1)
        Resume Next

    End Sub

    ''' <summary>
    ''' Skipped while controls are being loaded or cleared. Column 5 is quantity times unit price,
    ''' formatted with the price decimals. For example, a quantity of 2.5 and a price of 10 store 25
    ''' with DecimaliPrezzoDocumento decimals.
    ''' </summary>
    Public Sub InserisciRigaInvettoreOFT(ByVal VRigaTMP As Integer)

        If NonInserireRigaInvettoreOFT = True Then Exit Sub
        VRigaOFT(VRigaTMP, 1) = RigaOFT.Text

        VRigaOFT(VRigaTMP, 2) = FormatNumber(ConvertiInNumero(QtaOFT.Text), DecimaliQtaDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        VRigaOFT(VRigaTMP, 3) = FormatNumber(ConvertiInNumero(PrezzoUnitarioOFT.Text), DecimaliPrezzoDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        VRigaOFT(VRigaTMP, 4) = CodiceIvaOFT.Text
        VRigaOFT(VRigaTMP, 5) = FormatNumber(ConvertiInNumero(PrezzoUnitarioOFT.Text) * ConvertiInNumero(QtaOFT.Text), DecimaliPrezzoDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        VRigaOFT(VRigaTMP, 6) = RigaOFT.Rtf
    End Sub
    ''' <summary>
    ''' Every text change, including formatting changes that alter the text, is saved into the
    ''' current slot.
    ''' </summary>
    Private Sub RigaOFT_TextChanged(sender As Object, e As System.EventArgs) Handles RigaOFT.TextChanged
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
    End Sub

    Private Sub QtaOFT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles QtaOFT.KeyPress
        Dim c As Short
        c = Asc(e.KeyChar)
        ' Character codes 46 and 44 are "." and ",". Both are stored as a comma, so decimals are
        ' always typed with a comma.
        If c = 46 Or c = 44 Then e.KeyChar = Chr(44)
    End Sub

    ''' <summary>
    ''' Each key release saves the section, then rebuilds the VAT summary and the totals from the
    ''' array, so they reflect the current keystroke.
    ''' </summary>
    Private Sub QtaOFT_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles QtaOFT.KeyUp
        Modificato = True
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
        CompilaGrigliaIvaOFT()
        CalcolaTotaleOFT()
    End Sub

    Private Sub PrezzoUnitarioOFT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoUnitarioOFT.KeyPress
        Dim c As Short
        c = Asc(e.KeyChar)
        ' Same decimal-separator conversion as the quantity field.
        If c = 46 Or c = 44 Then e.KeyChar = Chr(44)
    End Sub

    ''' <summary>
    ''' Same save-and-recalculate sequence as the quantity field.
    ''' </summary>
    Private Sub PrezzoUnitarioOFT_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles PrezzoUnitarioOFT.KeyUp
        Modificato = True
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
        CompilaGrigliaIvaOFT()
        CalcolaTotaleOFT()
    End Sub

    ''' <summary>
    ''' Saves the section text on every key release and marks the document as changed. VAT and
    ''' totals are not recalculated here.
    ''' </summary>
    Private Sub RigaOFT_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RigaOFT.KeyUp
        Modificato = True
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
    End Sub


    ''' <summary>
    ''' Removes VAT from the entered price by dividing by 1 plus the code's rate as a percentage.
    ''' For example, 122 with a 22 rate gives 122 / 1.22 = 100. The price must be non-zero and a VAT
    ''' code must be chosen; otherwise only a message is shown.
    ''' </summary>
    Private Sub LabelPrezzoUnitario_Click(sender As Object, e As System.EventArgs) Handles LabelPrezzoUnitario.Click
        If MsgBox("Scorporare l'iva?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If ConvertiInNumero(PrezzoUnitarioOFT.Text) <> 0 And CodiceIvaOFT.Text <> "" Then
                Dim Perc As Double
                Perc = 1 + (TrovaValoreCodiceIva(CodiceIvaOFT.Text) / 100)
                Dim Prezzo As Double
                Prezzo = ConvertiInNumero(PrezzoUnitarioOFT.Text)
                PrezzoUnitarioOFT.Text = FormatNumber(Prezzo / Perc, DecimaliPrezzoDocumento, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                Modificato = True
                InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
                CompilaGrigliaIvaOFT()
                CalcolaTotaleOFT()
            Else
                MsgBox("Per poter scorporare l'iva devono essere correttamente valorizzati i campi Prezzo e Cod. Iva", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only marks the document as changed. The chosen code is stored by SelectedIndexChanged.
    ''' </summary>
    Private Sub CodiceIvaOFT_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CodiceIvaOFT.MouseUp
        Modificato = True
    End Sub
    Private Sub CodiceIvaOFT_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CodiceIvaOFT.SelectedIndexChanged
        ' Returns at once while CaricaRigaOFT sets the code by program, so loading a section does
        ' not rebuild the VAT summary or totals.
        If Me.NonFareSelectChangeCodiceIva = True Then Exit Sub
        InserisciRigaInvettoreOFT(ScrollBarRigheOFT.Value)
        CompilaGrigliaIvaOFT()
        CalcolaTotaleOFT()
    End Sub

End Class
