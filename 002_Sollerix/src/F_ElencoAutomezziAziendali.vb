Imports System.Data.OleDb

''' <summary>
''' List of the company vehicles (TabellaAutomezziAziendali) with their deadlines. A double click
''' opens the card F_SchedaAutomezzo of the row (g_IndiceAutomezzoAziendale); "Nuovo" opens an
''' empty card. The card sets g_AggiornaElencoAutomezzi after a save, and the list reloads on
''' Activated. "Stampa" prints the list through TabellaStampa and StampaGenericaO.
''' </summary>
Public Class F_ElencoAutomezziAziendali

    ''' <summary>
    ''' Starts as True so that nothing queries the database before Load has filled the type list.
    ''' Load keeps it True while it sets Tipologia.Text, which can raise SelectedIndexChanged, and
    ''' then clears it and reloads the grid once.
    ''' </summary>
    Dim NonAggiornare As Boolean = True

    Private Sub F_ElencoAutomezziAziendali_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        NonAggiornare = True
        Tipologia.Items.Clear()
        Tipologia.Items.Add("Tutte")
        ' Grouping removes duplicate types and empty types are left out, so "Tutte" stays the only
        ' entry that does not filter.
        Dim Comando As New OleDbCommand("Select Tipologia FROM TabellaAutomezziAziendali where Tipologia <> '' group by Tipologia order by Tipologia", ConnessioneDB)
        Dim Lettore As OleDbDataReader = Comando.ExecuteReader()
        While Lettore.Read()
            Tipologia.Items.Add(Testo(Lettore("Tipologia")))
        End While
        Lettore.Close()
        Tipologia.Text = "Tutte"
        NonAggiornare = False
        AggiornaGriglia()
    End Sub

    Private Sub F_ElencoAutomezziAziendali_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus. The flag is cleared before the
        ' reload, so one save on the card causes exactly one refresh.
        If g_AggiornaElencoAutomezzi Then
            g_AggiornaElencoAutomezzi = False
            AggiornaGriglia()
        End If
    End Sub

    Sub AggiornaGriglia()
        If NonAggiornare Then Exit Sub
        Dim Comando As New OleDbCommand
        ' The always-true "Indice > 0" lets every optional filter below start with " and ".
        ' Parameters are added in the same order as their "?" marks, because OleDb binds them by
        ' position.
        Dim Sql As String = "Select Indice, Codice, Tipologia, Descrizione, Targa, NumeroTelaio, DataImmatricolazione, ScadenzaAssicurazione, ScadenzaBollo, ScadenzaRevisione, Attivo, AbilitaScadenzaAssicurazione, AbilitaScadenzaBollo, AbilitaScadenzaRevisione FROM TabellaAutomezziAziendali where Indice > 0 "
        If Tipologia.Text <> "" And Tipologia.Text <> "Tutte" Then
            Sql &= " and Tipologia = ? "
            Comando.Parameters.AddWithValue("?", Tipologia.Text)
        End If
        If Cerca.Text <> "" Then
            ' The search text is bound three times because each "?" needs its own parameter. Cerca
            ' "ab" becomes "%ab%", which matches "ab" anywhere in the description, plate or code.
            Sql &= " and (Descrizione like ? or Targa like ? or Codice like ?) "
            Comando.Parameters.AddWithValue("?", "%" & Cerca.Text & "%")
            Comando.Parameters.AddWithValue("?", "%" & Cerca.Text & "%")
            Comando.Parameters.AddWithValue("?", "%" & Cerca.Text & "%")
        End If
        If SoloAttivi.Checked Then Sql &= " and Attivo = 1 "
        Sql &= " ORDER BY Codice "
        Comando.CommandText = Sql
        Comando.Connection = ConnessioneDB
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(Comando)
        da.Fill(ds, "Automezzi")
        ' A deadline whose "Abilita" tick is off is hidden on the card, so it is left empty here.
        For Each Mezzo As DataRow In ds.Tables("Automezzi").Rows
            For Each Nome As String In New String() {"ScadenzaAssicurazione", "ScadenzaBollo", "ScadenzaRevisione"}
                ' Val turns "1" into 1 and turns "" (Nothing or DBNull) into 0. A flag that is
                ' missing or not 1 therefore clears the date before the grid is bound.
                If Val(Testo(Mezzo("Abilita" & Nome))) <> 1 Then Mezzo(Nome) = DBNull.Value
            Next
        Next
        Griglia.DataSource = ds.Tables("Automezzi").DefaultView
        ' Hidden columns stay in the grid, so the double-click handler can still read Indice.
        For Each Nome As String In New String() {"Indice", "Attivo", "AbilitaScadenzaAssicurazione", "AbilitaScadenzaBollo", "AbilitaScadenzaRevisione"}
            Griglia.Columns(Nome).Visible = False
        Next
        Griglia.Columns("Descrizione").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Griglia.Columns("NumeroTelaio").HeaderText = "Telaio"
        Griglia.Columns("DataImmatricolazione").HeaderText = "Immatricolazione"
        Griglia.Columns("ScadenzaAssicurazione").HeaderText = "Assicurazione"
        Griglia.Columns("ScadenzaBollo").HeaderText = "Bollo"
        Griglia.Columns("ScadenzaRevisione").HeaderText = "Revisione"
        For Each Nome As String In New String() {"DataImmatricolazione", "ScadenzaAssicurazione", "ScadenzaBollo", "ScadenzaRevisione"}
            ' The "d" format shows short dates in the current culture. Printing reads these same
            ' formatted values.
            Griglia.Columns(Nome).DefaultCellStyle.Format = "d"
            Griglia.Columns(Nome).Width = 95
        Next
        ' Deadlines already past are shown in red.
        For Each Riga As DataGridViewRow In Griglia.Rows
            For Each Nome As String In New String() {"ScadenzaAssicurazione", "ScadenzaBollo", "ScadenzaRevisione"}
                ' IsDBNull is tested first so that CDate never gets an empty value, and AndAlso
                ' skips it when that test fails. A deadline that falls exactly today is not marked
                ' red.
                If Not IsDBNull(Riga.Cells(Nome).Value) AndAlso CDate(Riga.Cells(Nome).Value) < Today Then Riga.Cells(Nome).Style.ForeColor = Color.Red
            Next
        Next
        TotaleRecord.Text = "Automezzi visualizzati: " & Griglia.RowCount
        ' Clearing the selection means no row looks selected right after a reload.
        Griglia.ClearSelection()
    End Sub

    Private Sub Tipologia_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tipologia.SelectedIndexChanged
        AggiornaGriglia()
    End Sub

    Private Sub Cerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cerca.TextChanged
        ' Every keystroke runs a full query and rebinds the grid.
        AggiornaGriglia()
    End Sub

    Private Sub SoloAttivi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoloAttivi.CheckedChanged
        AggiornaGriglia()
    End Sub

    Private Sub Griglia_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Griglia.CellDoubleClick
        ' A RowIndex of -1 means the header was double-clicked, and no card is opened for it.
        If e.RowIndex < 0 Then Exit Sub
        g_IndiceAutomezzoAziendale = Val(Testo(Griglia.Rows(e.RowIndex).Cells("Indice").Value))
        ' An open card is closed before it is shown again, so it comes up with the newly chosen
        ' index.
        F_SchedaAutomezzo.Close()
        F_SchedaAutomezzo.Show()
    End Sub

    Private Sub Nuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nuovo.Click
        ' Index 0 cannot belong to a listed vehicle, since the list only shows Indice > 0.
        g_IndiceAutomezzoAziendale = 0
        F_SchedaAutomezzo.Close()
        F_SchedaAutomezzo.Show()
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        Dim Comando As New OleDbCommand("DELETE FROM TabellaStampa", ConnessioneDB)
        Comando.ExecuteNonQuery()
        ScriviRigaStampa("Elenco automezzi aziendali - data di stampa: " & Today.ToShortDateString, True)
        ' Each field is padded to its column's width, as the other lists' prints pad theirs.
        ScriviRigaStampa(LSet("Codice", 12) & "|" & LSet("Tipologia", 20) & "|" & LSet("Descrizione", 50) & "|" & LSet("Targa", 12) & "|" & LSet("Assicurazione", 13) & "|" & LSet("Bollo", 13) & "|" & "Revisione", True)
        ' Only the rows in the grid are printed, so the current filters apply and disabled
        ' deadlines print empty. LSet pads or cuts each field to its width, so a description
        ' longer than 50 characters is truncated to 50.
        For Each Riga As DataGridViewRow In Griglia.Rows
            ScriviRigaStampa(LSet(Testo(Riga.Cells("Codice").FormattedValue), 12) & "|" & LSet(Testo(Riga.Cells("Tipologia").FormattedValue), 20) & "|" &
                LSet(Testo(Riga.Cells("Descrizione").FormattedValue), 50) & "|" & LSet(Testo(Riga.Cells("Targa").FormattedValue), 12) & "|" &
                LSet(Testo(Riga.Cells("ScadenzaAssicurazione").FormattedValue), 13) & "|" & LSet(Testo(Riga.Cells("ScadenzaBollo").FormattedValue), 13) & "|" &
                Testo(Riga.Cells("ScadenzaRevisione").FormattedValue), False)
        Next
        ' This name tells the preview form which report to build from TabellaStampa.
        g_ReportStampa = "StampaGenericaO"
        F_AnteprimaDiStampa.Show()
    End Sub

    Sub ScriviRigaStampa(ByVal Testo As String, ByVal Grassetto As Boolean)
        Dim Comando As New OleDbCommand("INSERT INTO TabellaStampa (Descrizione, Grassetto) VALUES (?, ?)", ConnessioneDB)
        Comando.Parameters.AddWithValue("?", Testo)
        ' Boolean.GetHashCode gives 1 for True and 0 for False. This stores the bold flag as a
        ' number.
        Comando.Parameters.AddWithValue("?", Grassetto.GetHashCode)
        Comando.ExecuteNonQuery()
    End Sub

    ''' <summary>A database or grid value as text: "" for Nothing and DBNull.</summary>
    Private Function Testo(ByVal Valore As Object) As String
        ' Nothing is checked before DBNull, so CStr only ever receives a real value.
        If IsNothing(Valore) OrElse IsDBNull(Valore) Then Return ""
        Return CStr(Valore)
    End Function

End Class
