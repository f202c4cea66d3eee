''' <summary>
''' Realigns the net and VAT-inclusive prices of every item (Opzioni, Utility; the main window's
''' notice "Riscontrato disallineamento prezzi"). AllineaListini and AllineaPrezzi do the work
''' and move ProgressBar1 and LabelArticoli of this form.
''' </summary>
Public Class F_RiallineamentoPrezziArticoli

    Private Sub F_RiallineamentoPrezziArticoli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        ProgressBar1.Value = 0
        LabelArticoli.Text = "Articoli in archivio: " & NumeroArticoli("Tutti")
    End Sub

    ''' <summary>
    ''' For each price list the chosen side is kept and the other one is recalculated.
    ''' </summary>
    Private Sub ReimpostaATuttiGliArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReimpostaATuttiGliArticoli.Click
        If MsgBox("Riallineare i prezzi di tutti gli articoli?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        RiallineaListini()
        MsgBox("Riallineamento prezzi completato!", MsgBoxStyle.Information)
    End Sub

    Friend Sub RiallineaListini()
        Blocca(True)
        AllineaListini("", 0, True, ImponibileAcquisto.Checked, ImponibileVendita1.Checked, ImponibileVendita2.Checked, ImponibileVendita3.Checked, ImponibileVendita4.Checked, ImponibileVendita5.Checked)
        Completato()
    End Sub

    ''' <summary>
    ''' Each item keeps the side of each price that is marked as its default one.
    ''' </summary>
    Private Sub RiallineaPredefiniti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiallineaPredefiniti.Click
        If MsgBox("Riallineare i prezzi di tutti gli articoli mantenendo per ciascuno i prezzi predefiniti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

        Blocca(True)
        AllineaPrezzi("", 0, True)
        Completato()
        MsgBox("Riallineamento prezzi completato!", MsgBoxStyle.Information)
    End Sub

    Sub Blocca(ByVal Stato As Boolean)
        Me.Cursor = If(Stato, Cursors.WaitCursor, Cursors.Default)
        ReimpostaATuttiGliArticoli.Enabled = Not Stato
        RiallineaPredefiniti.Enabled = Not Stato
        Chiudi.Enabled = Not Stato
    End Sub

    Sub Completato()
        ' The main window stops showing its notice once the prices are realigned.
        ScriviVarString("EseguireRiallineamentoPrezziArticoli", "NO")
        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Riallineamento prezzi articoli", False)
        End If
        Blocca(False)
        ProgressBar1.Value = ProgressBar1.Maximum
        LabelArticoli.Text = "Riallineamento completato"
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
