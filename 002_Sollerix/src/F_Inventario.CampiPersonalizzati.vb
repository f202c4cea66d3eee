' Pairs four filter inputs, Campo1 to Campo4, each with an overlay label that acts as a
' placeholder. The label shows only while its field is empty and unfocused, and clicking it hides
' it and moves focus into the field. GotFocus, LostFocus and TextChanged each recompute that
' visibility, so the label stays correct whether the text changes by typing or from code. Any key
' release in a field, and a selection change in Campo4, calls AggiornaGriglia so the grid follows
' the current input.
Partial Public Class F_Inventario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Campo4 also refreshes the grid on a selection change, so choosing an entry without typing
    ''' still updates the grid.
    ''' </summary>
    Private Sub Campo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        AggiornaGriglia()
    End Sub
    ''' <summary>
    ''' The label sits over the empty field, so a click on it is passed on as focus to the field
    ''' beneath.
    ''' </summary>
    Private Sub LabelCampo1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub
    ''' <summary>
    ''' Selecting the existing text on entry lets the next keystroke replace it; an empty field has
    ''' nothing to select.
    ''' </summary>
    Private Sub Campo1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        If Campo1.Text <> "" Then
            Campo1.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' On leaving, the label returns only if the field is still empty.
    ''' </summary>
    Private Sub Campo1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The Focused test keeps the label hidden while the user clears the field: deleting the last
    ''' character leaves Text empty but Focused True, so the label stays off until LostFocus. A
    ''' clear done from code while the field is unfocused shows the label at once.
    ''' </summary>
    Private Sub Campo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Campo2, Campo3 and Campo4 repeat the Campo1 placeholder logic, each with its own label.
    ''' </summary>
    Private Sub LabelCampo2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub
    Private Sub Campo2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Campo2.Text <> "" Then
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
        If Campo2.Text = "" And Campo2.Focused = False Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub
    Private Sub LabelCampo3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub
    Private Sub Campo3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        If Campo3.Text <> "" Then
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
        If Campo3.Text = "" And Campo3.Focused = False Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub
    Private Sub LabelCampo4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub
    Private Sub Campo4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then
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
        If Campo4.Text = "" And Campo4.Focused = False Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires for every released key, arrow keys included, so the grid is refreshed even when
    ''' the text did not change.
    ''' </summary>
    Private Sub Campo1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyUp
        AggiornaGriglia()
    End Sub
    Private Sub Campo2_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyUp
        AggiornaGriglia()
    End Sub
    Private Sub Campo3_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyUp
        AggiornaGriglia()
    End Sub
    Private Sub Campo4_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyUp
        AggiornaGriglia()
    End Sub

End Class
