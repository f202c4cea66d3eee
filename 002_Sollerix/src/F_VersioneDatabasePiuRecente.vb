''' <summary>
''' Shown by ControllaVersione when the archive was written by a newer release of the program than
''' this one (g_Versione); the archive is then refused.
''' </summary>
Public Class F_VersioneDatabasePiuRecente
    Inherits F_FinestraTesto

    Public Sub New()
        MyBase.New()
        DimensioniTesto(440, 120)
        Me.Name = "F_VersioneDatabasePiuRecente"
        Me.Text = "Sollerix    -    Versione archivio"
    End Sub

    Private Sub F_VersioneDatabasePiuRecente_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        Testo.Text = "Attenzione, l'archivio selezionato è stato aggiornato da una versione del programma più recente di quella in uso (" & g_Versione & ")." & vbCrLf & vbCrLf &
                     "Per utilizzare questo archivio è necessario aggiornare il programma all'ultima versione disponibile."
        Chiudi.Focus()
    End Sub

End Class
