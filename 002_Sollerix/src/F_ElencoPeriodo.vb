''' <summary>
''' A list over a period: Dal, Al, Aggiorna (checks the dates, then AggiornaElenco) and Stampa.
''' F_ImportiDocumentiDaPagare (F_Enasarco, F_Ritenute) and F_RiBa inherit it.
''' </summary>
Public MustInherit Class F_ElencoPeriodo

    ''' <summary>Reads the list again with the filters shown.</summary>
    Public MustOverride Sub AggiornaElenco()

    Private Sub Aggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aggiorna.Click
        Dal.Text = ConvertiInData(Dal.Text) : If IsDateCris(Dal.Text) = False Then Dal.Text = ""
        Al.Text = ConvertiInData(Al.Text) : If IsDateCris(Al.Text) = False Then Al.Text = ""
        If IsDateCris(Dal.Text) And IsDateCris(Al.Text) Then
            If CDate(Al.Text) < CDate(Dal.Text) Then
                MsgBox("Attenzione la data finale è precedente alla data iniziale!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        AggiornaElenco()
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Protected Function Testo(ByVal Valore As Object) As String
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
