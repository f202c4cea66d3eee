''' <summary>
''' The main window's "inCloud" entry: tells whether the archive in use is the cloud archive and,
''' when it is, lets the data of a local archive be copied into it (F_DBSQLServer does the copy
''' while g_ArchivioinCloud is set).
''' </summary>
Public Class F_DBinCloud

    Private Sub F_DBinCloud_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If

        If g_ArchivioinCloud = True Then
            LabelStato.Text = "Archivio in uso: database inCloud """ & g_NomeDataBaseinCloud & """" & vbCrLf &
                              "Cloud Code: " & g_CloudCode & vbCrLf
            If g_DatabaseInCloudTEST = True Then
                LabelStato.Text &= "Periodo di prova fino al " & g_DataFinePeriodoTestCloud & vbCrLf
            ElseIf g_ScadenzaAccessoCloud <> "" Then
                LabelStato.Text &= "Scadenza accesso: " & g_ScadenzaAccessoCloud & vbCrLf
            End If
            LabelStato.Text &= vbCrLf & "Con ""Importa dati"" i dati di un archivio locale vengono copiati nel database inCloud."
            ImportaDatiInCloud.Enabled = True
        Else
            LabelStato.Text = "L'archivio in uso è locale." & vbCrLf & vbCrLf &
                              "Per lavorare con il database inCloud accedere dalla finestra di selezione archivio con il proprio Cloud Code; da lì sarà possibile importare i dati di questo archivio."
            ImportaDatiInCloud.Enabled = False
        End If
    End Sub

    Private Sub ImportaDatiInCloud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaDatiInCloud.Click
        F_DBSQLServer.Dispose()
        F_DBSQLServer.ShowDialog()
    End Sub

    Private Sub Informazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Informazioni.Click
        F_InformazioniCloud.ShowDialog()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
