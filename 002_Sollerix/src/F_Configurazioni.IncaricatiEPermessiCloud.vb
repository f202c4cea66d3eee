' Manages the cloud-permissions part of the configuration form. It fills the assignee combo from
' TabellaDatiCombo through the shared ConnessioneDB connection and keeps the permission checkboxes
' and group boxes consistent with each other. Toggling Interventi or Scadenzario enables or clears
' the options that depend on it. Checking the administrator box clears every individual
' permission. The user index decides between insert and edit mode, and both it and the
' administrator box write GroupBox19.Enabled, so whichever event fires last wins.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Web
Imports Newtonsoft.Json

Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    Public Sub CaricaComboIncaricati()
        ' A failed query or read jumps to ErroreCaricamento, which closes the reader, puts the
        ' choice back and reports the error.
        On Error GoTo ErroreCaricamento
        Dim cmd As New OleDbCommand
        Dim rd_Incaricati As OleDbDataReader
        Dim OrdinamentoCombo As String

        ' The current selection is saved so the reload does not lose it; both the normal exit and
        ' the error path restore it.
        OrdinamentoCombo = PermessiCloudInterventiIncaricato.Text

        PermessiCloudInterventiIncaricato.Text = ""
        PermessiCloudInterventiIncaricato.Items.Clear()
        ' The blank first entry lets no assignee be chosen, the same value that the Interventi and
        ' administrator handlers set.
        PermessiCloudInterventiIncaricato.Items.Add("")
        g_Comando = "Select * From TabellaDatiCombo Where RiferimentoCombo = 'F_SchedaAssistenza_Incaricati' ORDER BY NumeroRiga"
        cmd.CommandText = g_Comando
        cmd.Connection = ConnessioneDB
        rd_Incaricati = cmd.ExecuteReader
        If rd_Incaricati.HasRows Then
            While rd_Incaricati.Read
                ' Rows with an empty description are skipped, so they never show up as duplicate
                ' blank entries.
                If rd_Incaricati("Descrizione") <> "" Then
                    PermessiCloudInterventiIncaricato.Items.Add(rd_Incaricati("Descrizione"))
                End If
            End While
        End If
        rd_Incaricati.Close()
        PermessiCloudInterventiIncaricato.Text = OrdinamentoCombo
        On Error GoTo 0
        Exit Sub
ErroreCaricamento:
        If rd_Incaricati IsNot Nothing AndAlso Not rd_Incaricati.IsClosed Then rd_Incaricati.Close()
        PermessiCloudInterventiIncaricato.Text = OrdinamentoCombo
        MessageBox.Show("Impossibile caricare l'elenco degli incaricati: " & Err.Description)
    End Sub

    Private Sub PermessiCloudScadenzario_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PermessiCloudScadenzario.CheckedChanged
        ' The read-only option only means something when the permission is granted, and unchecking
        ' the permission also clears it.
        PermessiCloudScadenzarioSoloConsultazione.Enabled = (PermessiCloudScadenzario.Checked = True)
        If PermessiCloudScadenzario.Checked = False Then PermessiCloudScadenzarioSoloConsultazione.Checked = False
    End Sub

    Private Sub PermessiCloudInterventi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PermessiCloudInterventi.CheckedChanged
        PermessiCloudInterventiSoloConsultazione.Enabled = (PermessiCloudInterventi.Checked = True)
        ' The assignee is tied to the Interventi permission, and losing that permission also
        ' clears the chosen assignee.
        PermessiCloudInterventiIncaricato.Enabled = (PermessiCloudInterventi.Checked = True)
        If PermessiCloudInterventi.Checked = False Then
            PermessiCloudInterventiSoloConsultazione.Checked = False
            PermessiCloudInterventiIncaricato.Text = ""
        End If
    End Sub

    Private Sub IndiceUtenteDispositiviMobili_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndiceUtenteDispositiviMobili.TextChanged
        ' Val gives 0 for empty or non-numeric text, so "" or "abc" means insert mode and "7"
        ' means edit mode.
        If Val(IndiceUtenteDispositiviMobili.Text) = 0 Then
            GroupBox19.Enabled = False
            GroupBox47.Enabled = False
            InserisciUtenteDispositiviMobili.Text = "Inserisci"
        Else
            GroupBox19.Enabled = True
            GroupBox47.Enabled = True
            InserisciUtenteDispositiviMobili.Text = "Modifica"
        End If
    End Sub

    Private Sub AmministratoreCloud_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmministratoreCloud.CheckedChanged
        If AmministratoreCloud.Checked = True Then
            ' Each uncheck here raises that checkbox's own CheckedChanged handler, which also
            ' disables its dependent options.
            PermessiCloudAnagrafiche.Checked = False
            PermessiCloudArticoli.Checked = False
            PermessiCloudScadenzario.Checked = False
            PermessiCloudScadenzarioSoloConsultazione.Checked = False
            PermessiCloudInterventi.Checked = False
            PermessiCloudInterventiSoloConsultazione.Checked = False
            PermessiCloudInterventiIncaricato.Text = ""
            PermessiCloudFatturazioneElettronica.Checked = False
            GroupBox19.Enabled = False
        Else
            GroupBox19.Enabled = True
        End If
    End Sub

End Class
