' Print and label actions of this list form. A timer tick shows the print preview, then restores
' the cursor, closes the database connection and resets the progress bar before stopping itself,
' so each start of the timer opens the preview once. The labels button stores this form's name in
' a shared global, then disposes and reopens the label form modally. Toggling the destination
' check box calls AggiornaGriglia.
Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

#Region "ANTEPRIMA DI STAMPA"
    ''' <summary>
    ''' Anteprima di stampa.
    ''' </summary>
    Private Sub TimerStampa_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStampa.Tick

        '---------------------
        'AVVIO ANTEPRIMA
        '---------------------
        F_AnteprimaDiStampa.Show()                                          'FORM: ANTEPRIMA DI STAMPA

        '---------------------
        'ALTRO
        '---------------------
        Me.Cursor = Cursors.Default
        ConnessioneDBLSollerix.Close()

        '-----------------------------------------
        'AZZERA PROGRESS BAR
        '-----------------------------------------
        ProgressBarMenu.Value = 0

        '-----------------------------------------
        'LASCIA SPENTO IL TIMER
        '-----------------------------------------
        TimerStampa.Stop()
        ' Setting Enabled to False after Stop keeps the tick from firing again until some code
        ' turns the timer back on.
        TimerStampa.Enabled = False

    End Sub
#End Region

    ''' <summary>
    ''' Me.Name is stored before the label form opens so that form can read which form called it.
    ''' Disposing the default instance first makes ShowDialog work on a newly created form instead
    ''' of one left over from an earlier use.
    ''' </summary>
    Private Sub Etichette_Click(sender As Object, e As EventArgs) Handles Etichette.Click
        '----------------------------------------
        'MEMORIZZA CHI HA CHIAMATO LA ROUTINE
        '----------------------------------------
        g_ChiChiamaStampaEtichetteNEW = Me.Name

        '--------------------------------------------
        'SI PREDISPONE NEL CARICARE L'ANTEPRIMA
        '--------------------------------------------
        F_StampaEtichetteNEW.Dispose()

        '--------------------------------------------
        'AVVIO ETICHETTE
        '--------------------------------------------
        F_StampaEtichetteNEW.ShowDialog()

    End Sub

    Private Sub CercaAncheInDestinazione_CheckedChanged(sender As Object, e As EventArgs) Handles CercaAncheInDestinazione.CheckedChanged
        ' Both checking and unchecking call AggiornaGriglia, so the grid is rebuilt on every
        ' change.
        AggiornaGriglia()
    End Sub

    Private Sub VisualizzaStato_CheckedChanged(sender As Object, e As EventArgs) Handles VisualizzaStato.CheckedChanged

    End Sub
End Class
