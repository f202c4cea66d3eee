Partial Public Class F_DistintaBase
    Inherits System.Windows.Forms.Form

#Region " Filtri: etichette segnaposto "

    ' Every filter box follows the same hint rule as F_Magazzino: the label sits over the box and
    ' shows only while the box is empty and unfocused; clicking the label or entering the box
    ' hides it.
    Private Function EtichettaDi(Casella As Object) As Label
        Dim Caselle() As Control = {Campo1, Campo2, Campo3, Campo4, CodiceRic, DescrizioneRic}
        Dim Etichette() As Label = {LabelCampo1, LabelCampo2, LabelCampo3, LabelCampo4, LabelCodice, LabelDescrizione}
        Return Etichette(Array.IndexOf(Caselle, Casella))
    End Function
    Private Sub Etichetta_Click(sender As Object, e As EventArgs) Handles LabelCampo1.Click, LabelCampo2.Click, LabelCampo3.Click, LabelCampo4.Click, LabelCodice.Click, LabelDescrizione.Click
        Dim Caselle() As Control = {Campo1, Campo2, Campo3, Campo4, CodiceRic, DescrizioneRic}
        Dim Etichette() As Label = {LabelCampo1, LabelCampo2, LabelCampo3, LabelCampo4, LabelCodice, LabelDescrizione}
        sender.Visible = False
        Caselle(Array.IndexOf(Etichette, sender)).Focus()
    End Sub
    Private Sub Casella_GotFocus(sender As Object, e As EventArgs) Handles Campo1.GotFocus, Campo2.GotFocus, Campo3.GotFocus, Campo4.GotFocus, CodiceRic.GotFocus, DescrizioneRic.GotFocus
        EtichettaDi(sender).Visible = False
    End Sub
    Private Sub Casella_LostFocus(sender As Object, e As EventArgs) Handles Campo1.LostFocus, Campo2.LostFocus, Campo3.LostFocus, Campo4.LostFocus, CodiceRic.LostFocus, DescrizioneRic.LostFocus
        EtichettaDi(sender).Visible = (sender.Text = "")
    End Sub
    Private Sub Casella_TextChanged(sender As Object, e As EventArgs) Handles Campo1.TextChanged, Campo2.TextChanged, Campo3.TextChanged, Campo4.TextChanged, CodiceRic.TextChanged, DescrizioneRic.TextChanged
        EtichettaDi(sender).Visible = (sender.Text = "" And Not sender.Focused)
    End Sub

#End Region

#Region " Prezzi "

    ''' <summary>
    ''' The article grid shows the prices of the chosen list; Load sets the saved list under
    ''' NonFareAggiornaGrigliaArticoli and builds the grid itself afterwards.
    ''' </summary>
    Private Sub ListinoVisualizzato_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListinoVisualizzato.SelectedIndexChanged
        If NonFareAggiornaGrigliaArticoli Then Exit Sub
        AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' "Da Listino" prices follow each component's list, so the button that reads them again is
    ''' offered; the value Load sets is not a change.
    ''' </summary>
    Private Sub TipologiaPrezziDistinta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TipologiaPrezziDistinta.SelectedIndexChanged
        AggiornaPrezziComponentiDaListino.Visible = (TipologiaPrezziDistinta.Text = "Da Listino")
        If NonEseguireSelectedIndexChangedTipologiaPrezziDistinta Then Exit Sub
        Modificato = True
    End Sub

    Private Sub ListinoDaAggiornare_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListinoDaAggiornare.SelectedIndexChanged
        Modificato = True
    End Sub

    Private Sub NascondiCodiceEDescrizioneKIT_MouseUp(sender As Object, e As MouseEventArgs) Handles NascondiCodiceEDescrizioneKIT.MouseUp
        Modificato = True
    End Sub

    ''' <summary>
    ''' Each component takes again the net price of its own list (cell 8), as the Aggiungi button
    ''' first took it.
    ''' </summary>
    Private Sub AggiornaPrezziComponentiDaListino_Click(sender As Object, e As EventArgs) Handles AggiornaPrezziComponentiDaListino.Click, AggiornaPrezzo.Click
        For Riga As Integer = 0 To GrigliaComponenti.RowCount - 1
            GrigliaComponenti.Rows(Riga).Cells(7).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(GrigliaComponenti.Rows(Riga).Cells(2).FormattedValue, GrigliaComponenti.Rows(Riga).Cells(8).FormattedValue, False, ""), g_DecimaliPrezzo)
        Next
        CalcolaTotaleArticoloComposto()
        Modificato = True
    End Sub

    Private Sub ImpostaPrezzo_Click(sender As Object, e As EventArgs) Handles ImpostaPrezzo.Click
        ImpostaPrezzoDistintaInListino()
    End Sub

    ''' <summary>
    ''' Drops the unsaved changes: the components are read again from the archive.
    ''' </summary>
    Private Sub AggiornaAnnulla_Click(sender As Object, e As EventArgs) Handles AggiornaAnnulla.Click
        AggiornaGrigliaComponenti()
        CaricaComponenti()
        Modificato = False
    End Sub

#End Region

#Region " Stampa ed esportazione "

    Private Sub Stampa_Click(sender As Object, e As EventArgs) Handles Stampa.Click
        g_ReportStampa = "StampaGenericaV"
        Me.Cursor = Cursors.WaitCursor
        PreparaStampa()
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the bill into TabellaStampa for StampaGenericaV, as F_ElencoInventari does with its
    ''' grid: print date, article, header, one line per component with the visible text columns
    ''' (the buttons are left out), and the total.
    ''' </summary>
    Sub PreparaStampa()
        Dim Comando As New OleDb.OleDbCommand("DELETE from TabellaStampa", ConnessioneDB)
        Comando.ExecuteNonQuery()
        Dim Righe As New List(Of String)
        Righe.Add("Data di stampa: " & Now.Date)
        Righe.Add("Distinta base: " & LabelArticolo.Text & "  -  " & TipologiaArticolo.Text)
        Righe.Add("------------------------------------------------------------------------------------------------------------")
        For Riga As Integer = -1 To GrigliaComponenti.RowCount - 1
            Dim Testo As String = ""
            For Colonna As Integer = 0 To GrigliaComponenti.ColumnCount - 1
                If GrigliaComponenti.Columns(Colonna).Visible And TypeOf GrigliaComponenti.Columns(Colonna) Is DataGridViewTextBoxColumn Then
                    Dim Larghezza As Integer = Math.Min(GrigliaComponenti.Columns(Colonna).Width, 420) / 7
                    If Riga = -1 Then
                        Testo &= LSet(GrigliaComponenti.Columns(Colonna).HeaderText, Larghezza) & "|"
                    ElseIf GrigliaComponenti.Columns(Colonna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        Testo &= RSet(GrigliaComponenti.Rows(Riga).Cells(Colonna).FormattedValue, Larghezza) & "|"
                    Else
                        Testo &= LSet(GrigliaComponenti.Rows(Riga).Cells(Colonna).FormattedValue, Larghezza) & "|"
                    End If
                End If
            Next
            Righe.Add(Testo)
        Next
        Righe.Add("------------------------------------------------------------------------------------------------------------")
        Righe.Add("Totale distinta: " & TotaleDistinta.Text)
        Comando.CommandText = "INSERT INTO TabellaStampa (Descrizione, Grassetto) VALUES (?, ?)"
        For n As Integer = 0 To Righe.Count - 1
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue("Descrizione", Mid(Righe(n), 1, 255))
            Comando.Parameters.AddWithValue("Grassetto", ConvertiTrueFalse(n = 3 Or n = Righe.Count - 1))
            Comando.ExecuteNonQuery()
        Next
        Comando.Dispose()
    End Sub

    Private Sub EsportaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaToolStripMenuItem.Click
        ' The menu export needs an activated licence, as in F_Inventario.
        If Not g_Attivato Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        EsportaComponenti(Chr(9))
    End Sub

    Private Sub Esporta_Click(sender As Object, e As EventArgs) Handles Esporta.Click
        EsportaComponenti(IIf(DelimitatorePuntoeVirgola.Checked, ";", Chr(9)))
    End Sub

    ''' <summary>
    ''' Writes the visible text columns of the components, one line per row, into the .txt file
    ''' chosen by the user.
    ''' </summary>
    Sub EsportaComponenti(ByVal Delimitatore As String)
        If GrigliaComponenti.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Then Exit Sub
        Try
            ProgressBarMenu.Maximum = GrigliaComponenti.RowCount
            ProgressBarMenu.Value = 0
            Using Scrittore = System.IO.File.CreateText(SaveFileDialog1.FileName)
                For Riga As Integer = 0 To GrigliaComponenti.RowCount - 1
                    Dim Celle As New List(Of String)
                    For Colonna As Integer = 0 To GrigliaComponenti.ColumnCount - 1
                        If GrigliaComponenti.Columns(Colonna).Visible And TypeOf GrigliaComponenti.Columns(Colonna) Is DataGridViewTextBoxColumn Then
                            Celle.Add(PulisciStringaPerEsportazioniInTXT(Trim(GrigliaComponenti.Rows(Riga).Cells(Colonna).FormattedValue)))
                        End If
                    Next
                    Scrittore.WriteLine(String.Join(Delimitatore, Celle))
                    ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                Next
            End Using
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        Catch ex As System.IO.IOException
            MsgBox("File in uso!", MsgBoxStyle.Critical)
        End Try
        TimerProgressBarEsportazione.Start()
    End Sub

    Private Sub InformazioneEsportazione_Click(sender As Object, e As EventArgs) Handles InformazioneEsportazione.Click
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        F_Informazioni.ShowDialog()
    End Sub

    Private Sub TimerProgressBarEsportazione_Tick(sender As Object, e As EventArgs) Handles TimerProgressBarEsportazione.Tick
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
    End Sub

#End Region

End Class
