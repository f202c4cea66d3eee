Imports System.Data.OleDb

Partial Public Class F_Documenti

    Inherits System.Windows.Forms.Form

    Private Sub PercentualeEnasarco_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PercentualeEnasarco.KeyUp
        If ConvertiInNumero(PercentualeEnasarco.Text) = 0 Then
            ' The panel only supplies the red used to flag a zero rate.
            PercentualeEnasarco.BackColor = ColoreRossoRitenuta.BackColor
        Else
            PercentualeEnasarco.BackColor = Color.White
        End If
        CalcolaTotali()
    End Sub
    Private Sub PercentualeCalcoloEnasarco_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PercentualeCalcoloEnasarco.KeyUp
        CalcolaTotali()
    End Sub
    Public Function NessunEnasarcoSelezionato() As Boolean
        Dim Riga As Integer
        Dim Risposta As Boolean = True
        For Riga = 0 To Righe.RowCount - 1
            ' Any checked row makes the answer False, and an empty grid returns True.
            If Righe.Rows(Riga).Cells(NumColEnasarco).Value = True Then Risposta = False
        Next
        Return Risposta
    End Function
    Private Sub NoteDocumento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoteDocumento.GotFocus
        ' Keys typed in the notes then reach the box without passing through the form first.
        KeyPreview = False
    End Sub

    Private Sub ReimpostaLarghezzaColonne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReimpostaLarghezzaColonne.Click
        Dim Comando As New OleDbCommand
        ' The prefix 'F_Documenti_DimColonna' is exactly 22 characters, so every saved column
        ' width for this form is deleted.
        g_Comando = "DELETE from TabellaVariabili where left(nomevariabile,22) = 'F_Documenti_DimColonna' "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        DimensionaGrigliaRighe()
    End Sub
    Public Sub SalvaRigheDocumento()
        Dim Comando As New OleDbCommand
        'Cancella le righe precedentemnete salvate;
        g_Comando = "DELETE from TabellaRighe where IndiceDocumento = " & Val(Indice.Text) & " "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        ' Existing rows are deleted first so the save below writes the complete set rather than
        ' adding to it. Val turns non-numeric text into 0.
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        Application.DoEvents()
        If ModelloX.Checked Then
            'CompilaGrigliaIVAOFT ( dovrebbe modificare la griglia iva imponibili con i dati dell'articolo OFT)
            CompilaGrigliaIvaOFT()
            'mi serve di salvare le righe senza l'articolo oft della ritenuta
            SalvaRigheSuDBOFT()
        Else
            'Salva le righe dei documenti;
            SalvaRighe()
        End If
    End Sub
End Class
