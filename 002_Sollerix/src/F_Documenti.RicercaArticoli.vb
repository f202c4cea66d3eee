' Provides the article search panel of the document form and the steps that move a chosen article
' into the document's rows. The search boxes, the four free-field drop-downs and the option check
' boxes all end in AggiornaGrigliaArticoli, which refills GrigliaArticoli. Clicking or moving the
' selection in that grid stores the article code in CodiceArticolo and the target document row in
' RigaInserimentoArticolo. Enter or a double-click then writes the article into Righe, asking
' first if it is already present, and returns focus to Righe. Keys pressed in the result grid are
' forwarded to the search box named by ChiApreArticoli, so typing continues the search.
Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    Private Sub CercaIniziali_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp
        ' Both search-mode settings are saved, not only the clicked one, so the stored pair
        ' matches the current state of both controls; the grid is refilled afterwards so the
        ' results follow the new mode at once.
        ScriviVarInteger("F_Documenti_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_Documenti_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub CercaInQualunqueParte_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp
        ' Mirrors CercaIniziali_MouseUp with the writes in the opposite order; either handler
        ' leaves both settings and the grid in step with the check boxes.
        ScriviVarInteger("F_Documenti_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_Documenti_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        AggiornaGrigliaArticoli()
    End Sub
    Sub CaricaCampo1()
        ' On any error, control jumps to FineCaricamento, so a failed query leaves the list partly
        ' filled or empty instead of raising an error.
        On Error GoTo FineCaricamento
        Dim Cmd As New OleDb.OleDbCommand
        Dim Rec As OleDb.OleDbDataReader
        ' The typed or chosen text is kept across Items.Clear and put back, so reloading the list
        ' does not lose the current filter value.
        Dim txt As String = Campo1.Text
        Campo1.Text = ""
        Campo1.Items.Clear()
        Campo1.Text = txt
        ' Reads each distinct non-empty Campo1 value in sorted order; GROUP BY removes duplicates,
        ' so each value appears once in the drop-down. g_Comando is shared and is overwritten by
        ' each loader.
        g_Comando = "Select Campo1 FROM TabellaArticoli WHERE Campo1 <> '' group by Campo1 order by Campo1 "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Rec = Cmd.ExecuteReader
        If Rec.HasRows = True Then
            Do While Rec.Read
                Campo1.Items.Add(Rec("Campo1"))
            Loop
        End If
FineCaricamento:
        ' The reader is closed on both the normal path and the error path; a reader left open on
        ' ConnessioneDB could block later commands on the same connection.
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub
    Sub CaricaCampo2()
        ' Same pattern as CaricaCampo1: errors jump straight to closing the reader.
        On Error GoTo FineCaricamento
        Dim Cmd As New OleDb.OleDbCommand
        Dim Rec As OleDb.OleDbDataReader
        ' Text is saved and restored around the clear so the active Campo2 filter survives the
        ' reload.
        Dim txt As String = Campo2.Text
        Campo2.Text = ""
        Campo2.Items.Clear()
        Campo2.Text = txt
        ' Distinct, non-empty, sorted Campo2 values from TabellaArticoli fill the drop-down.
        g_Comando = "Select Campo2 FROM TabellaArticoli WHERE Campo2 <> '' group by Campo2 order by Campo2 "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Rec = Cmd.ExecuteReader
        If Rec.HasRows = True Then
            Do While Rec.Read
                Campo2.Items.Add(Rec("Campo2"))
            Loop
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub
    Sub CaricaCampo3()
        ' Same pattern as CaricaCampo1, applied to Campo3.
        On Error GoTo FineCaricamento
        Dim Cmd As New OleDb.OleDbCommand
        Dim Rec As OleDb.OleDbDataReader
        Dim txt As String = Campo3.Text
        Campo3.Text = ""
        Campo3.Items.Clear()
        Campo3.Text = txt
        ' Distinct, non-empty, sorted Campo3 values fill the drop-down; the previous text is kept
        ' as the current filter.
        g_Comando = "Select Campo3 FROM TabellaArticoli WHERE Campo3 <> '' group by Campo3 order by Campo3 "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Rec = Cmd.ExecuteReader
        If Rec.HasRows = True Then
            Do While Rec.Read
                Campo3.Items.Add(Rec("Campo3"))
            Loop
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub
    Sub CaricaCampo4()
        ' Same pattern as CaricaCampo1, applied to Campo4.
        On Error GoTo FineCaricamento
        Dim Cmd As New OleDb.OleDbCommand
        Dim Rec As OleDb.OleDbDataReader
        Dim txt As String = Campo4.Text
        Campo4.Text = ""
        Campo4.Items.Clear()
        Campo4.Text = txt
        ' Distinct, non-empty, sorted Campo4 values fill the drop-down; the previous text is kept
        ' as the current filter.
        g_Comando = "Select Campo4 FROM TabellaArticoli WHERE Campo4 <> '' group by Campo4 order by Campo4 "
        Cmd.CommandText = g_Comando
        Cmd.Connection = ConnessioneDB
        Rec = Cmd.ExecuteReader
        If Rec.HasRows = True Then
            Do While Rec.Read
                Campo4.Items.Add(Rec("Campo4"))
            Loop
        End If
FineCaricamento:
        If Rec IsNot Nothing Then Rec.Close()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Only Backspace or Delete does anything: the filter is emptied and the grid refilled without
    ''' it; every other key is marked handled.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks every typed character, so together with KeyDown the field can only be picked from its
    ''' list or cleared.
    ''' </summary>
    Private Sub Campo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Backspace or Delete clears the Campo2 filter and refreshes; other keys are marked handled.
    ''' </summary>
    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks typed characters so Campo2 only takes values from its list.
    ''' </summary>
    Private Sub Campo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Backspace or Delete clears the Campo3 filter and refreshes; other keys are marked handled.
    ''' </summary>
    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks typed characters so Campo3 only takes values from its list.
    ''' </summary>
    Private Sub Campo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Backspace or Delete clears the Campo4 filter and refreshes; other keys are marked handled.
    ''' </summary>
    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks typed characters so Campo4 only takes values from its list.
    ''' </summary>
    Private Sub Campo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Picking a value applies it as a filter immediately.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub
    Private Sub Campo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub
    Private Sub Campo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub
    Private Sub Campo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' LabelCampo1 works as a placeholder drawn over the empty field; clicking it hides it and
    ''' passes focus to the field underneath.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub

    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        ' Selecting existing text lets Backspace or Delete replace it as a whole.
        If Campo1.Text <> "" Then Campo1.SelectAll()
    End Sub

    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus
        ' The placeholder comes back only when the field is left empty.
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    Private Sub Campo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        ' While the field has focus the placeholder stays hidden even if the text becomes empty;
        ' it reappears on an empty, unfocused field, such as after a programmatic clear.
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder behaviour for Campo2, matching the Campo1 handlers.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub

    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Campo2.Text <> "" Then Campo2.SelectAll()
    End Sub

    Private Sub Campo2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub Campo2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged
        ' The placeholder is shown for an empty, unfocused Campo2 only.
        If Campo2.Text = "" And Campo2.Focused = False Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder behaviour for Campo3, matching the Campo1 handlers.
    ''' </summary>
    Private Sub LabelCampo3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        If Campo3.Text <> "" Then Campo3.SelectAll()
    End Sub

    Private Sub Campo3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus
        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub Campo3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged
        ' The placeholder is shown for an empty, unfocused Campo3 only.
        If Campo3.Text = "" And Campo3.Focused = False Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Placeholder behaviour for Campo4, matching the Campo1 handlers.
    ''' </summary>
    Private Sub LabelCampo4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then Campo4.SelectAll()
    End Sub

    Private Sub Campo4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus
        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub Campo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged
        ' The placeholder is shown for an empty, unfocused Campo4 only.
        If Campo4.Text = "" And Campo4.Focused = False Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Appends the chosen article after the document's existing rows rather than at
    ''' RigaInserimentoArticolo, unlike the Enter paths.
    ''' </summary>
    Private Sub GrigliaArticoli_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.DoubleClick
        Dim risp As Boolean
        Dim elimina As Boolean
        ' The duplicate check receives the index of the current last row of Righe.
        risp = TrovatoArticoloGiaInDocumento(CodiceArticolo.Text, Righe.RowCount - 1)
        If risp = False Then
            ' After adding one row, RowCount - 2 is the row that was last before the add. Example:
            ' 5 rows (0..4), add one to get 6, and the article goes into row 4, leaving the new
            ' row 5 below it.
            Righe.Rows.Add(1)
            InserisciArticoloInRiga(CodiceArticolo.Text, Righe.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
            Righe.Focus()
            ' Column 3 becomes the current cell once the article is in place.
            Righe.CurrentCell = Righe(3, Righe.RowCount - 2)
        Else
            ' elimina is True when the user answers No, meaning the article must not be added
            ' again.
            elimina = MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No
            If elimina = True Then
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                Righe.Focus()
                Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                ' On No, the last row is cleared and the cursor sits on its first column.
                PulisciRiga(Righe.RowCount - 1)
            Else
                Righe.Rows.Add(1)
                InserisciArticoloInRiga(CodiceArticolo.Text, Righe.RowCount - 2, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                Righe.Focus()
                Righe.CurrentCell = Righe(3, Righe.RowCount - 2)
            End If
        End If
        ' Runs after whichever branch was taken; for a kit article the cursor goes to column 0 of
        ' the last row and RimaniInCodice is raised for use elsewhere in the form.
        If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
            RimaniInCodice = True
        End If
    End Sub

    Private Sub GrigliaArticoli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrigliaArticoli.KeyDown
        Dim Codice As String = ""
        ' With an empty result grid, any key only sends focus back to a search box: CodiceRic if
        ' it has text, else DescrizioneRic if that has text, else CodiceRic.
        Select Case GrigliaArticoli.RowCount
            Case 0
                If CodiceRic.Text <> "" Then
                    CodiceRic.Focus()
                Else
                    If DescrizioneRic.Text <> "" Then
                        DescrizioneRic.Focus()
                    Else
                        CodiceRic.Focus()
                    End If
                End If
            Case Else
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' Stops the Enter key from also reaching the grid, which would otherwise
                        ' move its selection down one row.
                        e.SuppressKeyPress = True
                        ' With no code chosen yet, the code is read from the grid row at index 0.
                        If CodiceArticolo.Text = "" Then
                            Codice = GrigliaArticoli.Rows(0).Cells(1).FormattedValue
                        Else
                            Codice = CodiceArticolo.Text
                        End If
                        ' An empty code, from an empty first cell, inserts nothing.
                        If Codice <> "" Then
                            If TrovatoArticoloGiaInDocumento(Codice, RigaInserimentoArticolo) = False Then
                                ' If the target row is the last one, a row is added first so a
                                ' spare empty row stays below. Example: 3 rows and target 2 give 4
                                ' rows, with the article in row 2 and row 3 empty.
                                If Righe.RowCount - 1 = RigaInserimentoArticolo Then
                                    Righe.Rows.Add(1)
                                End If
                                InserisciArticoloInRiga(Codice, RigaInserimentoArticolo, TrovaDatiArticolo(Codice, "Tipologia"))
                                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                Righe.Focus()
                                Righe.CurrentCell = Righe(3, RigaInserimentoArticolo)
                                ' A kit moves the cursor to the first column of the last row and
                                ' sets RimaniInCodice.
                                If TrovaDatiArticolo(Codice, "Tipologia") = "ArticoloCompostoKit" Then
                                    Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                                    RimaniInCodice = True
                                End If
                            Else
                                Dim elimina As Boolean
                                ' elimina is True when the user answers No.
                                elimina = MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No
                                If elimina = True Then
                                    AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                    Righe.Focus()
                                    Righe.CurrentCell = Righe(0, RigaInserimentoArticolo)
                                    ' Declining the duplicate clears the target row instead of
                                    ' leaving it partly filled.
                                    PulisciRiga(RigaInserimentoArticolo)
                                Else
                                    ' Same spare-row rule as the first insertion path, applied
                                    ' when the user accepts the duplicate.
                                    If Righe.RowCount - 1 = RigaInserimentoArticolo Then
                                        Righe.Rows.Add(1)
                                    End If
                                    InserisciArticoloInRiga(Codice, RigaInserimentoArticolo, TrovaDatiArticolo(Codice, "Tipologia"))
                                    AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                                    Righe.Focus()
                                    Righe.CurrentCell = Righe(3, RigaInserimentoArticolo)
                                    ' Kit handling is repeated for the accepted-duplicate path.
                                    If TrovaDatiArticolo(Codice, "Tipologia") = "ArticoloCompostoKit" Then
                                        Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                                        RimaniInCodice = True
                                    End If
                                End If
                            End If
                        End If
                    ' Escape closes the panel with no insertion and returns focus to the document
                    ' rows.
                    Case Keys.Escape
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        Righe.Focus()
                    Case Keys.Back
                        ' ChiApreArticoli is "" before either search box has had focus; in that
                        ' case Backspace edits both boxes.
                        If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then
                            CodiceRic.Focus()
                            ' Mid keeps all but the last character, so "ab12" becomes "ab1"; on an
                            ' empty box only the caret is reset.
                            If Len(CodiceRic.Text) > 0 Then CodiceRic.Text = Mid(CodiceRic.Text, 1, Len(CodiceRic.Text) - 1)
                            ' The caret goes to the end so the next keystroke appends.
                            CodiceRic.SelectionStart = Len(CodiceRic.Text)
                        End If
                        ' When ChiApreArticoli is "", both boxes are edited and DescrizioneRic
                        ' keeps focus, since its Focus call runs last.
                        If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then
                            DescrizioneRic.Focus()
                            If Len(DescrizioneRic.Text) > 0 Then DescrizioneRic.Text = Mid(DescrizioneRic.Text, 1, Len(DescrizioneRic.Text) - 1)
                            DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)
                        End If
                    Case Else
                        ' Key codes 48..90 run from Keys.D0 to Keys.Z. The key's character is
                        ' lowercased and appended, so the Z key adds "z".
                        If e.KeyCode.GetHashCode >= 48 And e.KeyCode.GetHashCode <= 90 Then
                            If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then
                                CodiceRic.Focus()
                                ' Chr of the key code gives the letter or digit, lowercased, then
                                ' appended; Shift and other modifiers are not applied.
                                CodiceRic.Text = CodiceRic.Text & LCase(Chr(e.KeyCode.GetHashCode))
                                CodiceRic.SelectionStart = Len(CodiceRic.Text)
                            End If
                            If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then
                                DescrizioneRic.Focus()
                                DescrizioneRic.Text = DescrizioneRic.Text & LCase(Chr(e.KeyCode.GetHashCode))
                                DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)
                            End If
                        End If
                        ' Key codes 96 to 105 are NumPad0 to NumPad9. Subtracting Keys.NumPad0
                        ' gives the digit, which & turns into text. Example: NumPad7 has code 103,
                        ' 103 - 96 = 7, so "7" is appended.
                        If e.KeyCode.GetHashCode >= 96 And e.KeyCode.GetHashCode <= 105 Then
                            If ChiApreArticoli = "Codice" Or ChiApreArticoli = "" Then
                                CodiceRic.Focus()
                                ' Focus is moved before the text changes, so later keystrokes go
                                ' straight into the search box.
                                CodiceRic.Text = CodiceRic.Text & (e.KeyCode - Keys.NumPad0)
                                CodiceRic.SelectionStart = Len(CodiceRic.Text)
                            End If
                            If ChiApreArticoli = "Descrizione" Or ChiApreArticoli = "" Then
                                DescrizioneRic.Focus()
                                DescrizioneRic.Text = DescrizioneRic.Text & (e.KeyCode - Keys.NumPad0)
                                DescrizioneRic.SelectionStart = Len(DescrizioneRic.Text)
                            End If
                        End If
                End Select
        End Select
    End Sub

    Private Sub GrigliaArticoli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.Click
        ' On Error Resume Next skips any failing line, for example when either grid has no current
        ' row or current cell, leaving the previous values in place.
        On Error Resume Next
        ' Both branches read column 1 of the current row; row 0 is only spelled out separately.
        If GrigliaArticoli.CurrentRow.Index = 0 Then
            CodiceArticolo.Text = GrigliaArticoli.Rows(0).Cells(1).FormattedValue
        Else
            CodiceArticolo.Text = GrigliaArticoli.Rows(GrigliaArticoli.CurrentRow.Index).Cells(1).FormattedValue
        End If
        ' The row the article will be written to is the current row of Righe when the result row
        ' is chosen, not a row of the result grid.
        RigaInserimentoArticolo = Righe.CurrentCell.RowIndex
        On Error GoTo 0
    End Sub

    Private Sub GrigliaArticoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaArticoli.SelectionChanged
        ' Selection changes from arrow keys or refills run the same code as a click, so
        ' CodiceArticolo always follows the highlighted row; the arguments passed are not read by
        ' the handler.
        If GrigliaArticoli.SelectedRows.Count > 0 Then GrigliaArticoli_Click("", AcceptButton)
    End Sub

    Private Sub NascondiPrezzoDiAcquisto_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NascondiPrezzoDiAcquisto.MouseUp
        On Error Resume Next
        ' Boolean.GetHashCode gives 1 for True and 0 for False, so the setting is stored as 1 or
        ' 0.
        ScriviVarInteger("F_Documenti_NascondiPrezzoDiAcquisto", NascondiPrezzoDiAcquisto.Checked.GetHashCode)
        ' A refill resets the scroll position, so the top visible row is saved and restored; an
        ' error on restore, for example if the grid now has fewer rows, is skipped by On Error
        ' Resume Next.
        Dim primaRigaVisibile As Integer = GrigliaArticoli.FirstDisplayedScrollingRowIndex
        AggiornaGrigliaArticoli()
        GrigliaArticoli.FirstDisplayedScrollingRowIndex = primaRigaVisibile
        On Error GoTo 0
    End Sub

    Private Sub CodiceRic_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRic.GotFocus
        ' Records which box started the search, so keys later pressed in the result grid are
        ' forwarded to the same box.
        ChiApreArticoli = "Codice"
        ' KeyPreview is off while typing here, so the form's own key handling does not see these
        ' keystrokes; it is switched back on when the box loses focus.
        Me.KeyPreview = False
    End Sub

    Private Sub CodiceRic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRic.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub CodiceRic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyDown
        ' The timer is stopped on each key down and restarted on key up, so its interval starts
        ' again with every keystroke.
        TimerGrigliaArticoli.Stop()
        ' Up or Down moves focus into the result grid so the user can pick a row with the arrow
        ' keys.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            GrigliaArticoli.Focus()
        End If
    End Sub

    Private Sub CodiceRic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceRic.KeyPress
        ' Character 27 is Escape and 13 is Enter.
        Select Case Asc(e.KeyChar)
            Case 27
                ' Unlike DescrizioneRic_KeyPress, Escape here also sets
                ' EscCliccatoInMagazzinoNonEseguireCellEndEdit before the panel is disabled.
                EscCliccatoInMagazzinoNonEseguireCellEndEdit = True
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                Righe.Focus()
            Case 13
                ' Enter with no results inserts nothing. The code comes from CodiceArticolo, kept
                ' in step by the grid's selection handlers, not from the grid's first row.
                If GrigliaArticoli.RowCount > 0 Then
                    Dim risp As Boolean
                    Dim elimina As Boolean
                    risp = TrovatoArticoloGiaInDocumento(CodiceArticolo.Text, RigaInserimentoArticolo)
                    If risp = False Then
                        ' Adds a spare row when the target is the last row, as in the grid's Enter
                        ' path.
                        If Righe.RowCount - 1 = RigaInserimentoArticolo Then
                            Righe.Rows.Add(1)
                        End If
                        InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        Righe.Focus()
                        Righe.CurrentCell = Righe(3, RigaInserimentoArticolo)
                        ' Kit articles move the cursor to column 0 of the last row and set
                        ' RimaniInCodice.
                        If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                            RimaniInCodice = True
                        End If
                    Else
                        ' elimina is True when the user answers No to inserting the article a
                        ' second time.
                        elimina = MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No
                        If elimina = True Then
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            Righe.Focus()
                            Righe.CurrentCell = Righe(0, RigaInserimentoArticolo)
                            ' Declining clears the target row and leaves the cursor on its first
                            ' column.
                            PulisciRiga(RigaInserimentoArticolo)
                        Else
                            ' Accepting the duplicate follows the same spare-row and insertion
                            ' steps as a new article.
                            If Righe.RowCount - 1 = RigaInserimentoArticolo Then
                                Righe.Rows.Add(1)
                            End If
                            InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            Righe.Focus()
                            Righe.CurrentCell = Righe(3, RigaInserimentoArticolo)
                            If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                                Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        End If
                    End If
                End If
        End Select
        ' Only Enter is marked handled, which stops the text box from treating it as input; Escape
        ' and other keys go through.
        e.Handled = CBool(Asc(e.KeyChar) = 13)
    End Sub

    Private Sub DescrizioneRic_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneRic.GotFocus
        ' Records that searches from the result grid continue in the description box.
        ChiApreArticoli = "Descrizione"
        ' KeyPreview is off while this box has focus and back on when it loses focus.
        Me.KeyPreview = False
    End Sub

    Private Sub DescrizioneRic_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneRic.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub DescrizioneRic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyDown
        ' Stopped here and restarted in DescrizioneRic_KeyUp, so the timer restarts with each
        ' keystroke.
        TimerGrigliaArticoli.Stop()
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            GrigliaArticoli.Focus()
        End If
    End Sub

    Private Sub DescrizioneRic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescrizioneRic.KeyPress
        ' Same Escape and Enter handling as CodiceRic_KeyPress, without setting the cell-end-edit
        ' flag on Escape.
        Select Case Asc(e.KeyChar)
            Case 27
                AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                Righe.Focus()
            Case 13
                If GrigliaArticoli.RowCount > 0 Then
                    Dim risp As Boolean
                    Dim elimina As Boolean
                    ' The duplicate check and the insertion both use CodiceArticolo, the code of
                    ' the highlighted result row.
                    risp = TrovatoArticoloGiaInDocumento(CodiceArticolo.Text, RigaInserimentoArticolo)
                    If risp = False Then
                        If Righe.RowCount - 1 = RigaInserimentoArticolo Then
                            Righe.Rows.Add(1)
                        End If
                        InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                        AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                        Righe.Focus()
                        Righe.CurrentCell = Righe(3, RigaInserimentoArticolo)
                        If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                            Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                            RimaniInCodice = True
                        End If
                    Else
                        elimina = MsgBox("Attenzione, l'articolo è già presente nel documento, inserirlo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No
                        If elimina = True Then
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            Righe.Focus()
                            ' When the duplicate is declined, the cursor goes to column 1 of the
                            ' target row before that row is cleared.
                            Righe.CurrentCell = Righe(1, RigaInserimentoArticolo)
                            PulisciRiga(RigaInserimentoArticolo)
                        Else
                            ' Accepting the duplicate adds a spare row if needed and writes the
                            ' article into the target row.
                            If Righe.RowCount - 1 = RigaInserimentoArticolo Then
                                Righe.Rows.Add(1)
                            End If
                            InserisciArticoloInRiga(CodiceArticolo.Text, RigaInserimentoArticolo, TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia"))
                            AbilitaDisabilitaGroupBoxArticoli("Disabilita")
                            Righe.Focus()
                            Righe.CurrentCell = Righe(3, RigaInserimentoArticolo)
                            ' Kit handling is the same as in the other insertion paths.
                            If TrovaDatiArticolo(CodiceArticolo.Text, "Tipologia") = "ArticoloCompostoKit" Then
                                Righe.CurrentCell = Righe(0, Righe.RowCount - 1)
                                RimaniInCodice = True
                            End If
                        End If
                    End If
                End If
        End Select
        ' Enter is consumed here; other characters reach the text box as normal input.
        e.Handled = CBool(Asc(e.KeyChar) = 13)
    End Sub

    Private Sub CodiceRic_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceRic.KeyUp
        ' Restarting the timer on key up means its interval is counted from the last key released.
        TimerGrigliaArticoli.Start()
    End Sub

    Private Sub DescrizioneRic_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneRic.KeyUp
        ' Same restart rule as CodiceRic_KeyUp.
        TimerGrigliaArticoli.Start()
    End Sub
    ''' <summary>
    ''' Refills the item picker from the search boxes, the free fields, the warehouse and the price
    ''' list named in LabelListinoInUso (the text between the quotes).
    ''' </summary>
    Public Sub AggiornaGrigliaArticoli()
        ' "Vendita 1" is used unless the label holds a quoted name.
        Dim Listino As String = "Vendita 1"
        ' Splitting on the double quote puts the quoted name in element 1. Example: Listino
        ' "Vendita 2" splits into "Listino ", "Vendita 2" and "", so the list becomes "Vendita 2";
        ' a text with fewer than two quotes keeps the default.
        Dim Parti() As String = Split(LabelListinoInUso.Text, """")
        If Parti.Length >= 3 Then Listino = Trim(Parti(1))
        ' The last argument is True when purchase prices are to be shown, the reverse of the
        ' NascondiPrezzoDiAcquisto check box.
        RiempiGrigliaArticoliDocumento(GrigliaArticoli, CodiceRic.Text, DescrizioneRic.Text, CercaIniziali.Checked, Campo1.Text, Campo2.Text, Campo3.Text, Campo4.Text,
                                       CodiceMagazzino.Text, Listino, Not NascondiPrezzoDiAcquisto.Checked)
    End Sub

End Class
