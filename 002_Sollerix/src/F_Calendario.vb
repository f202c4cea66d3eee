''' <summary>
''' Modal date picker. g_DataSelezionata carries the current date in and the chosen date out as a
''' short date (dd/MM/yyyy); it comes back "" when the choice is cancelled.
''' </summary>
Public Class F_Calendario

    Dim Impostazione As Boolean

    ' The default instance is reused without Dispose, so the global is read on every showing.
    Private Sub F_Calendario_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Dim DataIniziale As Date = Date.Today
        If IsDate(g_DataSelezionata) Then DataIniziale = CDate(g_DataSelezionata)
        Impostazione = True
        Calendario.SetDate(DataIniziale)
        Impostazione = False
        g_DataSelezionata = ""
        Calendario.Focus()
    End Sub

    Sub Scegli(ByVal Data As Date)
        g_DataSelezionata = Format(Data, "dd/MM/yyyy")
        Me.Close()
    End Sub

    Private Sub Calendario_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calendario.DateSelected
        ' A click on a day chooses it at once.
        If Impostazione = True Then Exit Sub
        Scegli(e.Start)
    End Sub

    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Scegli(Calendario.SelectionStart)
    End Sub

    Private Sub Oggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Oggi.Click
        Scegli(Date.Today)
    End Sub

    Private Sub Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annulla.Click
        g_DataSelezionata = ""
        Me.Close()
    End Sub

End Class
