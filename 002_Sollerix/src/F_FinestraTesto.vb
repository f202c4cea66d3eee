''' <summary>
''' A read-only text (Testo) with a Chiudi button; F_Benvenuto, F_LimitiDemo, F_ContrattoLicenza and
''' F_VersioneDatabasePiuRecente inherit it and fill Testo.
''' </summary>
Public MustInherit Class F_FinestraTesto

    ''' <summary>Sizes the text box; the Chiudi button and the window follow it.</summary>
    Protected Sub DimensioniTesto(ByVal Larghezza As Integer, ByVal Altezza As Integer)
        Me.Testo.Size = New System.Drawing.Size(Larghezza, Altezza)
        Me.Chiudi.Location = New System.Drawing.Point(Larghezza - 75, Altezza + 18)
        Me.ClientSize = New System.Drawing.Size(Larghezza + 20, Altezza + 55)
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
