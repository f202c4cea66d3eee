' Fills the print table from the evasion grid and then opens the print preview. PreparaStampa
' empties TabellaStampa and inserts one row per grid row, advancing the progress bar as it goes.
' It runs its commands on ConnessioneDBLSollerix, which must already be open. TimerStampa_Tick
' opens the preview form, closes that connection and stops the timer. A change in the document
' reference combo re-runs Aggiorna.
Imports Sollerix.DichiarazioniGenerali

Partial Public Class F_GestioneEvasi
    Inherits System.Windows.Forms.Form

#Region "STAMPA"

    Public Sub PreparaStampa()
        Dim ComandoStampa As New OleDb.OleDbCommand

        ' The maximum equals the grid's row count, so the bar reaches full after one step per
        ' inserted row; with no rows it stays at 0.
        ProgressBarMenu.Maximum = GrigliaEvasioneArticoli.RowCount
        ProgressBarMenu.Value = 0

        ' The table is cleared even when the grid is empty, so it only ever holds the rows from
        ' the latest call.
        g_Comando = "DELETE from TabellaStampa "
        ComandoStampa.CommandText = g_Comando
        ComandoStampa.Connection = ConnessioneDBLSollerix
        ComandoStampa.ExecuteNonQuery()
        ComandoStampa.Dispose()

        If GrigliaEvasioneArticoli.Rows.Count > 0 Then
            For i As Integer = 0 To GrigliaEvasioneArticoli.RowCount - 1
                ' Descrizione1 to 7 take grid columns 2 to 8, Descrizione8 takes column 11 and
                ' Descrizione9 takes column 0. FormattedValue stores the text as displayed rather
                ' than the raw cell value.
                g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4, " & _
                 " Descrizione5, Descrizione6, Descrizione7, Descrizione8, Descrizione9) "
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(2).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(3).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(4).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(5).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(6).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(7).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(8).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(11).FormattedValue)) & "', "
                g_Comando = g_Comando & "'" & ConvertiInStringa(CStr(GrigliaEvasioneArticoli.Rows(i).Cells(0).FormattedValue)) & "' "
                g_Comando = g_Comando & ")"
                ComandoStampa.CommandText = g_Comando
                ComandoStampa.Connection = ConnessioneDBLSollerix
                ComandoStampa.ExecuteNonQuery()
                ComandoStampa.Dispose()

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Stopping the timer here makes each start of the timer open the preview only once.
    ''' </summary>
    Private Sub TimerStampa_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStampa.Tick
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ConnessioneDBLSollerix.Close()
        ProgressBarMenu.Value = 0
        TimerStampa.Stop()
        TimerStampa.Enabled = False
    End Sub

#End Region


    ''' <summary>
    ''' Each new selection reloads the form's data through Aggiorna.
    ''' </summary>
    Private Sub ComboRiferimentoDocumento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboRiferimentoDocumento.SelectedIndexChanged
        Aggiorna()
    End Sub
End Class
