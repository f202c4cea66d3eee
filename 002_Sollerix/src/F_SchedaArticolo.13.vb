Partial Public Class F_SchedaArticolo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Purchase discount box: a typed period becomes a comma for local decimal entry, and Enter
    ''' never reaches the text.
    ''' </summary>
    Private Sub ScontoAcquistoTEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoAcquistoTEXT.KeyPress

        Dim intChar As Short

        intChar = Asc(e.KeyChar)
        ' Keys.Delete is 46, the character code of '.', so this matches a typed period. The Delete
        ' key itself raises no KeyPress.
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        ' Handled is set here from the final KeyChar, so only Enter (13) is swallowed. Every other
        ' key, including the swapped comma, reaches the box.
        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    ''' <summary>
    ''' The five sales discount boxes follow the same period-to-comma and Enter rules as the
    ''' purchase box.
    ''' </summary>
    Private Sub ScontoVendita1TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita1TEXT.KeyPress

        Dim intChar As Short

        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita2TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita2TEXT.KeyPress

        Dim intChar As Short

        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita3TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita3TEXT.KeyPress

        Dim intChar As Short

        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita4TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita4TEXT.KeyPress

        Dim intChar As Short

        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub ScontoVendita5TEXT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ScontoVendita5TEXT.KeyPress

        Dim intChar As Short

        intChar = Asc(e.KeyChar)
        If intChar = Keys.Delete Then
            e.KeyChar = ","
        End If

        If intChar = Keys.Enter Then
            e.Handled = True
        End If


        e.Handled = Convert.ToInt32(e.KeyChar) = CInt(Keys.Enter)

    End Sub

    Private Sub PrezzoFornitore_TextChanged(sender As Object, e As System.EventArgs) Handles PrezzoFornitore.TextChanged

    End Sub
End Class
