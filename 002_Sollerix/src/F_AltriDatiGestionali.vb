''' <summary>
''' The other management data (e-invoice references: type, text, number, date) of one line of the
''' document open in F_Documenti. They live in F_Documenti.GrigliaAltriDati, whose column 6 is the
''' line's row in Righe; the document's save writes them to TabellaAltriDatiRigheDocumento.
''' </summary>
Public Class F_AltriDatiGestionali

    ''' <summary>
    ''' Loads the grid with the rows of F_Documenti.GrigliaAltriDati whose column 6 matches this
    ''' line's number; cells 8 to 11 become type, text, number and date.
    ''' </summary>
    Private Sub F_AltriDatiGestionali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        Griglia.Columns.Clear()
        Griglia.Columns.Add("TipoDato", "Tipo dato")
        Griglia.Columns.Add("RiferimentoTesto", "Rif. testo")
        Griglia.Columns.Add("RiferimentoNumero", "Rif. numero")
        Griglia.Columns.Add("RiferimentoData", "Rif. data")
        Griglia.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        For R As Integer = 0 To F_Documenti.GrigliaAltriDati.RowCount - 1
            ' Val compares both sides as numbers, so non-numeric text counts as 0 on either side.
            If Val(F_Documenti.GrigliaAltriDati.Rows(R).Cells(6).FormattedValue) = Val(RigaDocumento.Text) Then
                Griglia.Rows.Add(F_Documenti.GrigliaAltriDati.Rows(R).Cells(8).Value, F_Documenti.GrigliaAltriDati.Rows(R).Cells(9).Value,
                                 F_Documenti.GrigliaAltriDati.Rows(R).Cells(10).Value, F_Documenti.GrigliaAltriDati.Rows(R).Cells(11).Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Validation runs over every row before anything is removed, so one bad date returns early and
    ''' leaves F_Documenti's rows for this line unchanged.
    ''' </summary>
    Private Sub Conferma_Click(sender As Object, e As EventArgs) Handles Conferma.Click
        Dim Riga As Integer = Val(RigaDocumento.Text)
        Dim Ordinamento As Integer = 0

        For R As Integer = 0 To Griglia.RowCount - 1
            If Griglia.Rows(R).IsNewRow Then Continue For
            Dim Data As String = Trim(Convert.ToString(Griglia.Rows(R).Cells(3).Value))
            ' An empty date is accepted; only non-empty text must pass IsDateCris.
            If Data <> "" And Not IsDateCris(Data) Then
                MsgBox("Attenzione, la data di riferimento della riga " & (R + 1) & " non è corretta!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Next

        ' Called only after every date has passed, so the rows written below replace this line's
        ' earlier set instead of adding to it.
        F_Documenti.CancellaRigheCorrispondentiAltriDati(Riga)
        For R As Integer = 0 To Griglia.RowCount - 1
            If Griglia.Rows(R).IsNewRow Then Continue For
            ' A row with all four cells blank is skipped and uses no ordering number.
            If Trim(Convert.ToString(Griglia.Rows(R).Cells(0).Value)) = "" And Trim(Convert.ToString(Griglia.Rows(R).Cells(1).Value)) = "" And
               Trim(Convert.ToString(Griglia.Rows(R).Cells(2).Value)) = "" And Trim(Convert.ToString(Griglia.Rows(R).Cells(3).Value)) = "" Then Continue For
            ' The count rises only for kept rows. For example, if row 1 is blank and rows 2 and 3
            ' are filled, they get 1 and 2.
            Ordinamento += 1
            F_Documenti.GrigliaAltriDati.Rows.Add(1)
            With F_Documenti.GrigliaAltriDati.Rows(F_Documenti.GrigliaAltriDati.RowCount - 1)
                .Cells(1).Value = F_Documenti.Indice.Text
                .Cells(2).Value = F_Documenti.CodiceDocumento.Text
                .Cells(3).Value = F_Documenti.NumeroDocumento.Text
                .Cells(4).Value = F_Documenti.SerieDocumento.Text
                .Cells(5).Value = F_Documenti.DataDocumento.Text
                .Cells(6).Value = Riga
                .Cells(7).Value = Ordinamento
                .Cells(8).Value = Griglia.Rows(R).Cells(0).Value
                .Cells(9).Value = Griglia.Rows(R).Cells(1).Value
                .Cells(10).Value = Griglia.Rows(R).Cells(2).Value
                .Cells(11).Value = Griglia.Rows(R).Cells(3).Value
            End With
        Next
        F_Documenti.ColoraPulsanteAltriDati()
        Close()
    End Sub

    ''' <summary>
    ''' Closes without writing to F_Documenti.GrigliaAltriDati, so any edits are discarded.
    ''' </summary>
    Private Sub Annulla_Click(sender As Object, e As EventArgs) Handles Annulla.Click
        Close()
    End Sub

End Class
