' Tests of the service jobs (vehicles). Each builds a new archive with the program's own schema
' code (AccountingTests.NuovoArchivio) and runs the program's own forms on it.
<Collection("Archivio")>
Public Class ServiceTests

    ''' <summary>
    ''' V5: two company vehicles, one with its insurance already expired and one no longer active.
    ''' The vehicle list shows the active one only, the expired deadline in red; with "Solo attivi"
    ''' off both are listed.
    ''' </summary>
    <Fact>
    Public Sub ElencoAutomezziConScadenze()
        AccountingTests.NuovoArchivio("ServiceTests")
        Dim Inserisci As New OleDb.OleDbCommand("INSERT INTO TabellaAutomezziAziendali (Attivo, Codice, Tipologia, Descrizione, Targa, ScadenzaAssicurazione, ScadenzaBollo, ScadenzaRevisione) VALUES (?, ?, ?, ?, ?, ?, ?, ?)", ConnessioneDB)
        For Each Mezzo In {New Object() {1, "01", "Furgone", "Fiat Ducato", "AB123CD", Today.AddDays(-3), Today.AddMonths(6), Today.AddYears(1)},
                           New Object() {0, "02", "Auto", "Fiat Panda", "EF456GH", Today.AddMonths(2), Today.AddMonths(3), Today.AddYears(2)}}
            Inserisci.Parameters.Clear()
            For Each V In Mezzo
                Inserisci.Parameters.AddWithValue("?", V)
            Next
            Inserisci.ExecuteNonQuery()
        Next

        Dim Elenco = Sollerix.My.MyProject.Forms.F_ElencoAutomezziAziendali
        Elenco.Show()
        Assert.Equal(1, Elenco.Griglia.RowCount)
        Assert.Equal("AB123CD", CStr(Elenco.Griglia.Rows(0).Cells("Targa").Value))
        Assert.Equal(System.Drawing.Color.Red, Elenco.Griglia.Rows(0).Cells("ScadenzaAssicurazione").Style.ForeColor)
        Elenco.SoloAttivi.Checked = False
        Assert.Equal(2, Elenco.Griglia.RowCount)
        Elenco.Close()
        ConnessioneDB.Close()
    End Sub

End Class
