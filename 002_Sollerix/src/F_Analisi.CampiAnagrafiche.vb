' Drives nine lookup filter fields (Campo1Anagrafiche to Campo9Anagrafiche, combo boxes with
' drop-down lists) that narrow the grid reloaded by CaricaGriglia. When a field gains focus, its
' list is refilled from TabellaAnagrafiche with up to 99 distinct values at or after the current
' text. Picking a list entry, or clearing the field with Backspace or Delete, reloads the grid.
' Typed characters are thrown away, so a field holds either a value chosen from its list or
' nothing. A companion label over each field is hidden on focus, and for the later fields it is
' shown again whenever the field is empty and unfocused. Every query runs on the shared
' ConnessioneDB and overwrites the shared g_Comando text.
Partial Public Class F_Analisi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the placeholder label in step with the text when the text changes by code or by
    ''' clearing, not only on focus changes.
    ''' </summary>
    Private Sub Campo4Anagrafiche_TextChanged(sender As System.Object, e As System.EventArgs) Handles Campo4Anagrafiche.TextChanged
        ' Both conditions are needed: while the user is in the field, the label stays hidden even
        ' if the text is empty. For example, Backspace clears the text but focus stays, so the
        ' label appears only later, through LostFocus.
        If Campo4Anagrafiche.Text = "" And Campo4Anagrafiche.Focused = False Then
            LabelCampo4Anagrafiche.Visible = True
        Else
            LabelCampo4Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the placeholder removes it and moves focus into the field underneath. That focus
    ''' change fires the field's GotFocus handler, which reloads its drop-down list.
    ''' </summary>
    Private Sub LabelCampo5Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo5Anagrafiche.Click
        LabelCampo5Anagrafiche.Visible = False
        ' Focus() raises GotFocus, so the list query below runs as part of this click.
        Campo5Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' When the user leaves the field, the placeholder comes back only if nothing was chosen. An
    ''' empty field therefore always shows its label once unfocused.
    ''' </summary>
    Private Sub Campo5Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo5Anagrafiche.LostFocus
        If Campo5Anagrafiche.Text = "" Then
            LabelCampo5Anagrafiche.Visible = True
        Else
            LabelCampo5Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as field 4: the label shows only for an empty field that does not have focus.
    ''' </summary>
    Private Sub Campo5Anagrafiche_TextChanged(sender As System.Object, e As System.EventArgs) Handles Campo5Anagrafiche.TextChanged
        If Campo5Anagrafiche.Text = "" And Campo5Anagrafiche.Focused = False Then
            LabelCampo5Anagrafiche.Visible = True
        Else
            LabelCampo5Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as field 5: the label gives way to the field, and focusing it reloads the list.
    ''' </summary>
    Private Sub LabelCampo6Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo6Anagrafiche.Click
        LabelCampo6Anagrafiche.Visible = False
        Campo6Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Restores the placeholder for field 6 when focus leaves with the field still empty.
    ''' </summary>
    Private Sub Campo6Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo6Anagrafiche.LostFocus
        If Campo6Anagrafiche.Text = "" Then
            LabelCampo6Anagrafiche.Visible = True
        Else
            LabelCampo6Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Field 6's text can change while it has focus, through the KeyDown clear. The Focused test
    ''' keeps the label hidden until LostFocus decides.
    ''' </summary>
    Private Sub Campo6Anagrafiche_TextChanged(sender As System.Object, e As System.EventArgs) Handles Campo6Anagrafiche.TextChanged
        If Campo6Anagrafiche.Text = "" And Campo6Anagrafiche.Focused = False Then
            LabelCampo6Anagrafiche.Visible = True
        Else
            LabelCampo6Anagrafiche.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' The label for field 7 acts as a click target that hands focus to the field.
    ''' </summary>
    Private Sub LabelCampo7Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo7Anagrafiche.Click
        LabelCampo7Anagrafiche.Visible = False
        Campo7Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Shows field 7's placeholder again after focus leaves with an empty value.
    ''' </summary>
    Private Sub Campo7Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo7Anagrafiche.LostFocus
        If Campo7Anagrafiche.Text = "" Then
            LabelCampo7Anagrafiche.Visible = True
        Else
            LabelCampo7Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Covers text changes made without a focus change, such as code assigning the text, so the
    ''' label does not remain over a filled field.
    ''' </summary>
    Private Sub Campo7Anagrafiche_TextChanged(sender As System.Object, e As System.EventArgs) Handles Campo7Anagrafiche.TextChanged
        If Campo7Anagrafiche.Text = "" And Campo7Anagrafiche.Focused = False Then
            LabelCampo7Anagrafiche.Visible = True
        Else
            LabelCampo7Anagrafiche.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Hides field 8's label and focuses the field, which triggers its list reload.
    ''' </summary>
    Private Sub LabelCampo8Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo8Anagrafiche.Click
        LabelCampo8Anagrafiche.Visible = False
        Campo8Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' An empty field 8 gets its placeholder back when focus moves elsewhere.
    ''' </summary>
    Private Sub Campo8Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo8Anagrafiche.LostFocus
        If Campo8Anagrafiche.Text = "" Then
            LabelCampo8Anagrafiche.Visible = True
        Else
            LabelCampo8Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Field 8's label tracks the text under the same two conditions as the other fields.
    ''' </summary>
    Private Sub Campo8Anagrafiche_TextChanged(sender As System.Object, e As System.EventArgs) Handles Campo8Anagrafiche.TextChanged
        If Campo8Anagrafiche.Text = "" And Campo8Anagrafiche.Focused = False Then
            LabelCampo8Anagrafiche.Visible = True
        Else
            LabelCampo8Anagrafiche.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Last field with a clickable label. Focusing the field runs Campo9Anagrafiche_GotFocus.
    ''' </summary>
    Private Sub LabelCampo9Anagrafiche_Click(sender As System.Object, e As System.EventArgs) Handles LabelCampo9Anagrafiche.Click
        LabelCampo9Anagrafiche.Visible = False
        Campo9Anagrafiche.Focus()
    End Sub

    ''' <summary>
    ''' Field 9 shows its placeholder when left empty.
    ''' </summary>
    Private Sub Campo9Anagrafiche_LostFocus(sender As Object, e As System.EventArgs) Handles Campo9Anagrafiche.LostFocus
        If Campo9Anagrafiche.Text = "" Then
            LabelCampo9Anagrafiche.Visible = True
        Else
            LabelCampo9Anagrafiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps field 9's label consistent with its text while it is not focused.
    ''' </summary>
    Private Sub Campo9Anagrafiche_TextChanged(sender As System.Object, e As System.EventArgs) Handles Campo9Anagrafiche.TextChanged
        If Campo9Anagrafiche.Text = "" And Campo9Anagrafiche.Focused = False Then
            LabelCampo9Anagrafiche.Visible = True
        Else
            LabelCampo9Anagrafiche.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Choosing an entry in any of the nine lists refreshes the grid immediately. Nothing waits for
    ''' a confirm button, so each selection causes a full CaricaGriglia run.
    ''' </summary>
    Private Sub Campo1Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo1Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' Same refresh as field 1; the grid is rebuilt from whatever all the fields hold at that
    ''' moment.
    ''' </summary>
    Private Sub Campo2Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo2Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Campo3Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo3Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Campo4Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo4Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Campo5Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo5Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Campo6Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo6Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Campo7Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo7Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    Private Sub Campo8Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo8Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' The last filter field follows the same rule: every selection change reloads the grid.
    ''' </summary>
    Private Sub Campo9Anagrafiche_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Campo9Anagrafiche.SelectedIndexChanged
        CaricaGriglia()
    End Sub


    ''' <summary>
    ''' Backspace and Delete are the only keys with an effect: they empty the field and reload the
    ''' grid so that this filter no longer applies. Every other key is marked handled here, and the
    ''' KeyPress handler below discards its character.
    ''' </summary>
    Private Sub Campo1Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo1Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            ' Setting Text to empty does not go through the list selection, so the grid refresh is
            ' called explicitly on the next line.
            Campo1Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            ' Marking the key handled covers keys that produce no character, such as arrows.
            ' Printable characters are stopped separately in KeyPress.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Swallows every typed character, including the backspace character that follows a Backspace
    ''' KeyDown. Text can therefore enter the field only by picking from the list.
    ''' </summary>
    Private Sub Campo1Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1Anagrafiche.KeyPress
        e.Handled = True
    End Sub



    ''' <summary>
    ''' Same key rule as field 1: clear on Backspace or Delete, ignore everything else.
    ''' </summary>
    Private Sub Campo2Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo2Anagrafiche.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Blocks typing into field 2, so its value always comes from the database list or is empty.
    ''' </summary>
    Private Sub Campo2Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2Anagrafiche.KeyPress
        e.Handled = True
    End Sub



    ''' <summary>
    ''' Field 3 is cleared, and the grid reloaded, only through Backspace or Delete.
    ''' </summary>
    Private Sub Campo3Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo3Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Keeps field 3 read-only for typed characters.
    ''' </summary>
    Private Sub Campo3Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3Anagrafiche.KeyPress
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Clearing field 4 also fires its TextChanged handler. Because the field still has focus, that
    ''' handler keeps the label hidden.
    ''' </summary>
    Private Sub Campo4Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo4Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Field 4 accepts no typed characters.
    ''' </summary>
    Private Sub Campo4Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4Anagrafiche.KeyPress
        e.Handled = True

    End Sub


    ''' <summary>
    ''' For field 5, clearing the text while focused hides the label now; LostFocus shows it later.
    ''' </summary>
    Private Sub Campo5Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo5Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo5Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Discards characters typed into field 5.
    ''' </summary>
    Private Sub Campo5Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo5Anagrafiche.KeyPress
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Field 6 follows the same clear-and-reload rule on Backspace or Delete.
    ''' </summary>
    Private Sub Campo6Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo6Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo6Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Prevents free text in field 6.
    ''' </summary>
    Private Sub Campo6Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo6Anagrafiche.KeyPress
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Clears field 7 and reloads the grid without that filter.
    ''' </summary>
    Private Sub Campo7Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo7Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo7Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Field 7 ignores typed characters.
    ''' </summary>
    Private Sub Campo7Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo7Anagrafiche.KeyPress
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Backspace or Delete on field 8 removes its filter and rebuilds the grid.
    ''' </summary>
    Private Sub Campo8Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo8Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo8Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Typing into field 8 has no effect.
    ''' </summary>
    Private Sub Campo8Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo8Anagrafiche.KeyPress
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Last field: the same clear-and-reload behaviour on Backspace or Delete.
    ''' </summary>
    Private Sub Campo9Anagrafiche_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Campo9Anagrafiche.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo9Anagrafiche.Text = ""
            CaricaGriglia()
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Field 9 ignores all typed characters as well.
    ''' </summary>
    Private Sub Campo9Anagrafiche_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Campo9Anagrafiche.KeyPress
        e.Handled = True

    End Sub
    ''' <summary>
    ''' Refills field 1's drop-down each time it gains focus, so the list reflects the table's
    ''' current contents and starts from the current text. The label is hidden first so it does not
    ''' cover the field during editing.
    ''' </summary>
    Private Sub Campo1Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo1Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo1Anagrafiche.Visible = False
        ' The caret position and selection length are saved in 64-bit locals and written back
        ' after the list is cleared. Clearing Items can disturb the selection, and restoring it
        ' keeps what the user sees in the text box unchanged.
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo1Anagrafiche.SelectionStart
        SI = Campo1Anagrafiche.SelectionLength
        Campo1Anagrafiche.Items.Clear()
        Campo1Anagrafiche.SelectionStart = SS
        Campo1Anagrafiche.SelectionLength = SI
        ' TOP 99 with GROUP BY returns at most 99 distinct values, sorted, starting at the
        ' parameter. This gives a sliding window, not a prefix match. For example, text "Ro"
        ' becomes the parameter "Ro ", and the list begins with values sorting at or after that,
        ' such as "Rossi". If fewer than 99 values start with "Ro", later values such as ones
        ' starting with "S" fill the rest of the list.
        g_Comando = " select Top 99 Campo1 from TabellaAnagrafiche where Campo1 >= ?  group by Campo1 ORDER by Campo1 "
        LocalCommand.CommandText = g_Comando
        ' A space is appended to the current text before it is bound to the positional ?
        ' parameter. With an empty field the parameter is a single space, so the window starts
        ' from the low end of the sort order.
        LocalCommand.Parameters.AddWithValue("?", Campo1Anagrafiche.Text & " ")
        ' The command runs on the shared connection, which must already be open for ExecuteReader
        ' to succeed. The reader is closed at the end so that connection is free for the next
        ' query.
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                ' Rows whose value equals an empty string are skipped, so the list holds only
                ' non-empty entries.
                If MyReader("Campo1") <> "" Then
                    Campo1Anagrafiche.Items.Add(MyReader("Campo1"))
                End If
            End While
        End If
        ' Closing the reader releases the shared connection for CaricaGriglia and the other
        ' fields' queries.
        MyReader.Close()
    End Sub


    ''' <summary>
    ''' Field 2's list is loaded the same way as field 1's, with the query below switched to column
    ''' Campo2.
    ''' </summary>
    Private Sub Campo2Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo2Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo2Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo2Anagrafiche.SelectionStart
        SI = Campo2Anagrafiche.SelectionLength
        Campo2Anagrafiche.Items.Clear()
        Campo2Anagrafiche.SelectionStart = SS
        Campo2Anagrafiche.SelectionLength = SI
        ' Up to 99 distinct Campo2 values, sorted, starting from the field's text plus a space.
        g_Comando = " select Top 99 Campo2 from TabellaAnagrafiche where Campo2 >= ?  group by Campo2 ORDER by Campo2 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo2Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo2") <> "" Then
                    Campo2Anagrafiche.Items.Add(MyReader("Campo2"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds field 3's list on focus from column Campo3, keeping the caret and selection intact.
    ''' </summary>
    Private Sub Campo3Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo3Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo3Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo3Anagrafiche.SelectionStart
        SI = Campo3Anagrafiche.SelectionLength
        Campo3Anagrafiche.Items.Clear()
        Campo3Anagrafiche.SelectionStart = SS
        Campo3Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo3 from TabellaAnagrafiche where Campo3 >= ?  group by Campo3 ORDER by Campo3 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo3Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo3") <> "" Then
                    Campo3Anagrafiche.Items.Add(MyReader("Campo3"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub

    ''' <summary>
    ''' Field 4's list refresh; hiding the label here matches the Focused test in its TextChanged
    ''' handler.
    ''' </summary>
    Private Sub Campo4Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo4Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo4Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo4Anagrafiche.SelectionStart
        SI = Campo4Anagrafiche.SelectionLength
        Campo4Anagrafiche.Items.Clear()
        Campo4Anagrafiche.SelectionStart = SS
        Campo4Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo4 from TabellaAnagrafiche where Campo4 >= ?  group by Campo4 ORDER by Campo4 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo4Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo4") <> "" Then
                    Campo4Anagrafiche.Items.Add(MyReader("Campo4"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub

    ''' <summary>
    ''' Field 5's list comes from Campo5 and is reloaded on every focus, including focus given by
    ''' clicking its label.
    ''' </summary>
    Private Sub Campo5Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo5Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo5Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo5Anagrafiche.SelectionStart
        SI = Campo5Anagrafiche.SelectionLength
        Campo5Anagrafiche.Items.Clear()
        Campo5Anagrafiche.SelectionStart = SS
        Campo5Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo5 from TabellaAnagrafiche where Campo5 >= ?  group by Campo5 ORDER by Campo5 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo5Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo5") <> "" Then
                    Campo5Anagrafiche.Items.Add(MyReader("Campo5"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub

    ''' <summary>
    ''' Same focus-time reload for field 6 from column Campo6.
    ''' </summary>
    Private Sub Campo6Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo6Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo6Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo6Anagrafiche.SelectionStart
        SI = Campo6Anagrafiche.SelectionLength
        Campo6Anagrafiche.Items.Clear()
        Campo6Anagrafiche.SelectionStart = SS
        Campo6Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo6 from TabellaAnagrafiche where Campo6 >= ?  group by Campo6 ORDER by Campo6 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo6Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo6") <> "" Then
                    Campo6Anagrafiche.Items.Add(MyReader("Campo6"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub

    ''' <summary>
    ''' Field 7 reloads its drop-down from Campo7 whenever it is entered.
    ''' </summary>
    Private Sub Campo7Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo7Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo7Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo7Anagrafiche.SelectionStart
        SI = Campo7Anagrafiche.SelectionLength
        Campo7Anagrafiche.Items.Clear()
        Campo7Anagrafiche.SelectionStart = SS
        Campo7Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo7 from TabellaAnagrafiche where Campo7 >= ?  group by Campo7 ORDER by Campo7 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo7Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo7") <> "" Then
                    Campo7Anagrafiche.Items.Add(MyReader("Campo7"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub

    ''' <summary>
    ''' Field 8's list: up to 99 sorted distinct Campo8 values from the current text onward.
    ''' </summary>
    Private Sub Campo8Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo8Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo8Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo8Anagrafiche.SelectionStart
        SI = Campo8Anagrafiche.SelectionLength
        Campo8Anagrafiche.Items.Clear()
        Campo8Anagrafiche.SelectionStart = SS
        Campo8Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo8 from TabellaAnagrafiche where Campo8 >= ?  group by Campo8 ORDER by Campo8 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo8Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                If MyReader("Campo8") <> "" Then
                    Campo8Anagrafiche.Items.Add(MyReader("Campo8"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub

    ''' <summary>
    ''' Field 9 reloads from Campo9 on focus. Like the others, it rewrites the shared g_Comando
    ''' before running its query.
    ''' </summary>
    Private Sub Campo9Anagrafiche_GotFocus(sender As Object, e As System.EventArgs) Handles Campo9Anagrafiche.GotFocus
        Dim LocalCommand As New OleDb.OleDbCommand
        LabelCampo9Anagrafiche.Visible = False
        Dim SS As Int64
        Dim SI As Int64
        SS = Campo9Anagrafiche.SelectionStart
        SI = Campo9Anagrafiche.SelectionLength
        Campo9Anagrafiche.Items.Clear()
        Campo9Anagrafiche.SelectionStart = SS
        Campo9Anagrafiche.SelectionLength = SI
        g_Comando = " select Top 99 Campo9 from TabellaAnagrafiche where Campo9 >= ?  group by Campo9 ORDER by Campo9 "
        LocalCommand.CommandText = g_Comando
        LocalCommand.Parameters.AddWithValue("?", Campo9Anagrafiche.Text & " ")
        LocalCommand.Connection = ConnessioneDB
        Dim MyReader As OleDb.OleDbDataReader = LocalCommand.ExecuteReader()
        If MyReader.HasRows Then
            While MyReader.Read
                ' Empty Campo9 values are left out, so selecting an entry always sets a non-empty
                ' filter.
                If MyReader("Campo9") <> "" Then
                    Campo9Anagrafiche.Items.Add(MyReader("Campo9"))
                End If
            End While
        End If
        MyReader.Close()
    End Sub


End Class
