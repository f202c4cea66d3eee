' Implements the nine drop-down filters for the registry data on the statistics form: each combo
' box Campo1Anagrafiche to Campo9Anagrafiche filters one column, Campo1 to Campo9, of
' TabellaAnagrafiche. Each box has a hint label over it that is shown only while the box is empty
' and unfocused. The box refills its list from the database each time it gets focus. Keyboard
' editing is blocked, so a filter changes only by picking a list item or by clearing it with
' Backspace or Delete, and either change calls Aggiorna. A separate search button loads a whole
' record through a modal search dialog and then also calls Aggiorna.
Imports System.Data.OleDb
Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the hint only when the box is both empty and unfocused. For example, clearing the box
    ''' with Delete while it has focus leaves the label hidden, because Focused is True. The label
    ''' is shown later, when focus leaves the box and the text is still empty. Text set from code
    ''' while the box is unfocused updates the hint straight away.
    ''' </summary>
    Private Sub Campo1Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.TextChanged
        If Campo1Anagrafiche.Text = "" And Campo1Anagrafiche.Focused = False Then
            LabelCampo1Anagrafiche.Visible = True
        Else
            LabelCampo1Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Clicking the hint label acts like clicking the box: the label is hidden and focus moves to
    ''' the combo box. That focus change raises GotFocus on the box, which refills its list.
    ''' </summary>
    Private Sub LabelCampo2Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo2Anagrafiche.Click
        LabelCampo2Anagrafiche.Visible = False
        Campo2Anagrafiche.Focus()
    End Sub
    ''' <summary>
    ''' Complements TextChanged, which cannot show the hint while the box still has focus. When the
    ''' user leaves an empty box, the label returns. When the box holds a value, the label stays
    ''' hidden so the value is not covered.
    ''' </summary>
    Private Sub Campo2Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.LostFocus
        If Campo2Anagrafiche.Text = "" Then
            LabelCampo2Anagrafiche.Visible = True
        Else
            LabelCampo2Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same visibility rule as the other boxes: both conditions are needed, so a box emptied while
    ''' focused does not show its hint until LostFocus.
    ''' </summary>
    Private Sub Campo2Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.TextChanged
        If Campo2Anagrafiche.Text = "" And Campo2Anagrafiche.Focused = False Then
            LabelCampo2Anagrafiche.Visible = True
        Else
            LabelCampo2Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo3Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo3Anagrafiche.Click
        LabelCampo3Anagrafiche.Visible = False
        Campo3Anagrafiche.Focus()
    End Sub
    Private Sub Campo3Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.LostFocus
        If Campo3Anagrafiche.Text = "" Then
            LabelCampo3Anagrafiche.Visible = True
        Else
            LabelCampo3Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Identical pattern for Campo3Anagrafiche; each hint label is tied to its own box only, so
    ''' showing or hiding one never affects another.
    ''' </summary>
    Private Sub Campo3Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.TextChanged
        If Campo3Anagrafiche.Text = "" And Campo3Anagrafiche.Focused = False Then
            LabelCampo3Anagrafiche.Visible = True
        Else
            LabelCampo3Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo4Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo4Anagrafiche.Click
        LabelCampo4Anagrafiche.Visible = False
        Campo4Anagrafiche.Focus()
    End Sub
    Private Sub Campo4Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4Anagrafiche.LostFocus
        If Campo4Anagrafiche.Text = "" Then
            LabelCampo4Anagrafiche.Visible = True
        Else
            LabelCampo4Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The hint for the fourth filter follows the rule emptiness and no focus; a value filled in
    ''' from code while another control is focused hides it at once.
    ''' </summary>
    Private Sub Campo4Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4Anagrafiche.TextChanged
        If Campo4Anagrafiche.Text = "" And Campo4Anagrafiche.Focused = False Then
            LabelCampo4Anagrafiche.Visible = True
        Else
            LabelCampo4Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo5Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo5Anagrafiche.Click
        LabelCampo5Anagrafiche.Visible = False
        Campo5Anagrafiche.Focus()
    End Sub
    Private Sub Campo5Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5Anagrafiche.LostFocus
        If Campo5Anagrafiche.Text = "" Then
            LabelCampo5Anagrafiche.Visible = True
        Else
            LabelCampo5Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub Campo5Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5Anagrafiche.TextChanged
        If Campo5Anagrafiche.Text = "" And Campo5Anagrafiche.Focused = False Then
            LabelCampo5Anagrafiche.Visible = True
        Else
            LabelCampo5Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo6Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo6Anagrafiche.Click
        LabelCampo6Anagrafiche.Visible = False
        Campo6Anagrafiche.Focus()
    End Sub
    Private Sub Campo6Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6Anagrafiche.LostFocus
        If Campo6Anagrafiche.Text = "" Then
            LabelCampo6Anagrafiche.Visible = True
        Else
            LabelCampo6Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sixth filter's hint logic, identical to the others; both this handler and LostFocus must
    ''' keep the same rule or the label can stick in the wrong state.
    ''' </summary>
    Private Sub Campo6Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6Anagrafiche.TextChanged
        If Campo6Anagrafiche.Text = "" And Campo6Anagrafiche.Focused = False Then
            LabelCampo6Anagrafiche.Visible = True
        Else
            LabelCampo6Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo7Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo7Anagrafiche.Click
        LabelCampo7Anagrafiche.Visible = False
        Campo7Anagrafiche.Focus()
    End Sub
    Private Sub Campo7Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7Anagrafiche.LostFocus
        If Campo7Anagrafiche.Text = "" Then
            LabelCampo7Anagrafiche.Visible = True
        Else
            LabelCampo7Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub Campo7Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7Anagrafiche.TextChanged
        If Campo7Anagrafiche.Text = "" And Campo7Anagrafiche.Focused = False Then
            LabelCampo7Anagrafiche.Visible = True
        Else
            LabelCampo7Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo8Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo8Anagrafiche.Click
        LabelCampo8Anagrafiche.Visible = False
        Campo8Anagrafiche.Focus()
    End Sub
    Private Sub Campo8Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8Anagrafiche.LostFocus
        If Campo8Anagrafiche.Text = "" Then
            LabelCampo8Anagrafiche.Visible = True
        Else
            LabelCampo8Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Eighth filter's hint logic; with both conditions evaluated together (And, not AndAlso), the
    ''' Focused check is harmless to run even for non-empty text.
    ''' </summary>
    Private Sub Campo8Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8Anagrafiche.TextChanged
        If Campo8Anagrafiche.Text = "" And Campo8Anagrafiche.Focused = False Then
            LabelCampo8Anagrafiche.Visible = True
        Else
            LabelCampo8Anagrafiche.Visible = False
        End If
    End Sub
    Private Sub LabelCampo9Anagrafiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo9Anagrafiche.Click
        LabelCampo9Anagrafiche.Visible = False
        Campo9Anagrafiche.Focus()
    End Sub
    Private Sub Campo9Anagrafiche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9Anagrafiche.LostFocus
        If Campo9Anagrafiche.Text = "" Then
            LabelCampo9Anagrafiche.Visible = True
        Else
            LabelCampo9Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Last of the nine hint handlers; any change to when a hint appears has to be repeated in all
    ''' nine TextChanged and LostFocus pairs.
    ''' </summary>
    Private Sub Campo9Anagrafiche_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9Anagrafiche.TextChanged
        If Campo9Anagrafiche.Text = "" And Campo9Anagrafiche.Focused = False Then
            LabelCampo9Anagrafiche.Visible = True
        Else
            LabelCampo9Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Choosing an item from the list counts as a filter change, so the statistics are recalculated
    ''' by Aggiorna right after each selection.
    ''' </summary>
    Private Sub Campo1Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo2Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo3Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo4Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Each of the nine boxes triggers the same Aggiorna refresh, so Aggiorna runs for a change in
    ''' any filter, not just the one edited.
    ''' </summary>
    Private Sub Campo5Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo6Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo7Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    Private Sub Campo8Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Final selection handler; Aggiorna takes no argument, so it must read all nine boxes itself
    ''' rather than learn which one changed.
    ''' </summary>
    Private Sub Campo9Anagrafiche_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9Anagrafiche.SelectedIndexChanged
        Aggiorna()
    End Sub
    ''' <summary>
    ''' Backspace and Delete clear the entire filter at once, not just one character, and refresh
    ''' the statistics. For example, a box showing a name becomes empty with one press and Aggiorna
    ''' runs without that filter. Every other key is marked handled, so the edit area is not changed
    ''' by it.
    ''' </summary>
    Private Sub Campo1Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Swallowing every character keystroke, together with KeyDown, means typed text never reaches
    ''' the box. A filter value can only come from the list or be cleared.
    ''' </summary>
    Private Sub Campo1Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    Private Sub Campo2Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo2Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Same clear-or-ignore key handling for the third filter; the clear goes through Text = "", so
    ''' TextChanged also runs and, with focus held, keeps the hint hidden.
    ''' </summary>
    Private Sub Campo3Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo3Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    Private Sub Campo4Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo4Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    Private Sub Campo5Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo5Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo5Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo5Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo5Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Sixth filter: clearing and refreshing happen in that order, so Aggiorna sees the empty box
    ''' rather than the old value.
    ''' </summary>
    Private Sub Campo6Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo6Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo6Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo6Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo6Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    Private Sub Campo7Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo7Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo7Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo7Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo7Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    Private Sub Campo8Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo8Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo8Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo8Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo8Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Last of the nine key handlers; a new editing key would have to be allowed here and in the
    ''' matching KeyPress handler, since KeyPress blocks all characters on its own.
    ''' </summary>
    Private Sub Campo9Anagrafiche_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo9Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo9Anagrafiche.Text = ""
            Aggiorna()
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub Campo9Anagrafiche_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo9Anagrafiche.KeyPress
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Rebuilds the suggestion list every time the box gets focus, using its current text as the
    ''' starting point. As a result, the list always reflects the table's contents at the moment of
    ''' entry, not at form load.
    ''' </summary>
    Private Sub Campo1Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo1Anagrafiche.Visible = False
        ' The edit-area selection is saved before the item list is cleared and put back
        ' afterwards. This way the highlighted or caret position the user sees survives the
        ' rebuild.
        InizioSelezione = Campo1Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo1Anagrafiche.SelectionLength
        Campo1Anagrafiche.Items.Clear()
        Campo1Anagrafiche.SelectionStart = InizioSelezione
        Campo1Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Asks for at most 99 distinct values of Campo1, using GROUP BY to remove duplicates, that
        ' sort at or after the text built from the box's current contents, in ascending order. For
        ' example, if the box shows a surname, the list starts near that surname and runs forward
        ' alphabetically. g_Comando is a shared field and is overwritten by each loader, so it
        ' holds only the most recent query.
        g_Comando = " select Top 99 Campo1 from TabellaAnagrafiche where Campo1 >=  '" & ConvertiInStringa(Campo1Anagrafiche.Text) & " '  group by Campo1 ORDER by Campo1 "
        Comando.CommandText = g_Comando
        ' The command uses the form's shared ConnessioneDB, which must already be open here,
        ' because ExecuteReader needs an open connection.
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                ' Blank column values are skipped, so the list never offers an empty entry;
                ' clearing a filter is done with Backspace or Delete instead.
                If Reader("Campo1") <> "" Then
                    Campo1Anagrafiche.Items.Add(Reader("Campo1"))
                End If
            End While
        End If
        ' The reader is closed before the handler ends so the shared connection is free for the
        ' next command, since a connection cannot run another command while a reader on it is
        ' still open.
        Reader.Close()
    End Sub
    Private Sub Campo2Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo2Anagrafiche.Visible = False
        InizioSelezione = Campo2Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo2Anagrafiche.SelectionLength
        Campo2Anagrafiche.Items.Clear()
        Campo2Anagrafiche.SelectionStart = InizioSelezione
        Campo2Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Same bounded, de-duplicated query for Campo2; the column name appears in the SELECT,
        ' WHERE, GROUP BY and ORDER BY parts and must match in each.
        g_Comando = " select Top 99 Campo2 from TabellaAnagrafiche where Campo2 >=  '" & ConvertiInStringa(Campo2Anagrafiche.Text) & " '  group by Campo2 ORDER by Campo2 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo2") <> "" Then
                    Campo2Anagrafiche.Items.Add(Reader("Campo2"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    Private Sub Campo3Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo3Anagrafiche.Visible = False
        InizioSelezione = Campo3Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo3Anagrafiche.SelectionLength
        Campo3Anagrafiche.Items.Clear()
        Campo3Anagrafiche.SelectionStart = InizioSelezione
        Campo3Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Third filter's query; the limit of 99 means values sorting far after the current text
        ' are not offered until the user picks a closer value and reopens the box.
        g_Comando = " select Top 99 Campo3 from TabellaAnagrafiche where Campo3 >=  '" & ConvertiInStringa(Campo3Anagrafiche.Text) & " '  group by Campo3 ORDER by Campo3 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo3") <> "" Then
                    Campo3Anagrafiche.Items.Add(Reader("Campo3"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    Private Sub Campo4Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo4Anagrafiche.Visible = False
        InizioSelezione = Campo4Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo4Anagrafiche.SelectionLength
        Campo4Anagrafiche.Items.Clear()
        Campo4Anagrafiche.SelectionStart = InizioSelezione
        Campo4Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Fourth filter's query; because the lower bound comes from the box's own text, a box
        ' already holding a value lists that value onward, not the whole column.
        g_Comando = " select Top 99 Campo4 from TabellaAnagrafiche where Campo4 >=  '" & ConvertiInStringa(Campo4Anagrafiche.Text) & " '  group by Campo4 ORDER by Campo4 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo4") <> "" Then
                    Campo4Anagrafiche.Items.Add(Reader("Campo4"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    Private Sub Campo5Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo5Anagrafiche.Visible = False
        InizioSelezione = Campo5Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo5Anagrafiche.SelectionLength
        Campo5Anagrafiche.Items.Clear()
        Campo5Anagrafiche.SelectionStart = InizioSelezione
        Campo5Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Fifth filter's query, built the same way; ConvertiInStringa is applied to the text
        ' before it is placed between the quotes.
        g_Comando = " select Top 99 Campo5 from TabellaAnagrafiche where Campo5 >=  '" & ConvertiInStringa(Campo5Anagrafiche.Text) & " '  group by Campo5 ORDER by Campo5 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo5") <> "" Then
                    Campo5Anagrafiche.Items.Add(Reader("Campo5"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    Private Sub Campo6Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo6Anagrafiche.Visible = False
        InizioSelezione = Campo6Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo6Anagrafiche.SelectionLength
        Campo6Anagrafiche.Items.Clear()
        Campo6Anagrafiche.SelectionStart = InizioSelezione
        Campo6Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Sixth filter's query; ordering and grouping on the same column both sorts the list and
        ' collapses repeated values into a single entry.
        g_Comando = " select Top 99 Campo6 from TabellaAnagrafiche where Campo6 >=  '" & ConvertiInStringa(Campo6Anagrafiche.Text) & " '  group by Campo6 ORDER by Campo6 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo6") <> "" Then
                    Campo6Anagrafiche.Items.Add(Reader("Campo6"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    Private Sub Campo7Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo7Anagrafiche.Visible = False
        InizioSelezione = Campo7Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo7Anagrafiche.SelectionLength
        Campo7Anagrafiche.Items.Clear()
        Campo7Anagrafiche.SelectionStart = InizioSelezione
        Campo7Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Seventh filter's query; the results of this query become the only values the user can
        ' pick, since KeyPress blocks typing.
        g_Comando = " select Top 99 Campo7 from TabellaAnagrafiche where Campo7 >=  '" & ConvertiInStringa(Campo7Anagrafiche.Text) & " '  group by Campo7 ORDER by Campo7 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo7") <> "" Then
                    Campo7Anagrafiche.Items.Add(Reader("Campo7"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    Private Sub Campo8Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo8Anagrafiche.Visible = False
        InizioSelezione = Campo8Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo8Anagrafiche.SelectionLength
        Campo8Anagrafiche.Items.Clear()
        Campo8Anagrafiche.SelectionStart = InizioSelezione
        Campo8Anagrafiche.SelectionLength = LunghezzaSelezione
        ' Eighth filter's query, identical apart from the column used.
        g_Comando = " select Top 99 Campo8 from TabellaAnagrafiche where Campo8 >=  '" & ConvertiInStringa(Campo8Anagrafiche.Text) & " '  group by Campo8 ORDER by Campo8 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                If Reader("Campo8") <> "" Then
                    Campo8Anagrafiche.Items.Add(Reader("Campo8"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    ''' <summary>
    ''' Last of the nine loaders. Each one names its column in the SQL and again when reading the
    ''' row and adding the item, so a change to the lookup must be made in all nine, in every place.
    ''' </summary>
    Private Sub Campo9Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9Anagrafiche.GotFocus
        Dim Comando As New OleDbCommand
        Dim InizioSelezione As Long
        Dim LunghezzaSelezione As Long
        LabelCampo9Anagrafiche.Visible = False
        InizioSelezione = Campo9Anagrafiche.SelectionStart
        LunghezzaSelezione = Campo9Anagrafiche.SelectionLength
        Campo9Anagrafiche.Items.Clear()
        Campo9Anagrafiche.SelectionStart = InizioSelezione
        Campo9Anagrafiche.SelectionLength = LunghezzaSelezione
        g_Comando = " select Top 99 Campo9 from TabellaAnagrafiche where Campo9 >=  '" & ConvertiInStringa(Campo9Anagrafiche.Text) & " '  group by Campo9 ORDER by Campo9 "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Dim Reader As OleDbDataReader = Comando.ExecuteReader()
        If Reader.HasRows = True Then
            While (Reader.Read() = True)
                ' The value added to the list comes straight from the reader, so the items are the
                ' database values, not text typed by the user.
                If Reader("Campo9") <> "" Then
                    Campo9Anagrafiche.Items.Add(Reader("Campo9"))
                End If
            End While
        End If
        Reader.Close()
    End Sub
    ''' <summary>
    ''' Opens the record search dialog and, when a record is chosen, loads it into the form and
    ''' refreshes the statistics. With On Error Resume Next, any failing statement is skipped and
    ''' execution moves on. For example, if the dialog fails to open, CodiceAnagraficaRicerca stays
    ''' empty and nothing is loaded.
    ''' </summary>
    Private Sub CercaAnagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CercaAnagrafica.Click
        On Error Resume Next
        ' Reset before the dialog so a code left over from an earlier search cannot be mistaken
        ' for a new choice.
        CodiceAnagraficaRicerca = ""
        ' Disposing the default form instance first makes the next ShowDialog use a newly created
        ' instance, so the search window starts fresh each time.
        F_CercaAnagrafica.Dispose()
        F_CercaAnagrafica.ShowDialog()
        ' Only a non-empty code after the dialog closes leads to a reload; cancelling or closing
        ' the dialog without a choice leaves the form as it was.
        If CodiceAnagraficaRicerca <> "" Then
            ' The identifying fields are cleared before the new code is set, so no value from the
            ' previously shown record remains beside it.
            IndiceAnagrafica.Text = ""
            CodiceAnagrafica.Text = ""
            RagioneSociale.Text = ""
            PartitaIva.Text = ""
            Me.CodiceFiscale.Text = ""
            CodiceAnagrafica.Text = CodiceAnagraficaRicerca
            ' The record is loaded by its code, and Aggiorna is called only after that, so the
            ' refresh runs on the newly loaded record rather than the cleared fields.
            CaricaDatiAnagrafica("Codice")
            Aggiorna()
        End If
        ' Turns the error trap off again before leaving, so errors outside this handler are not
        ' silently skipped.
        On Error GoTo 0
    End Sub
End Class
