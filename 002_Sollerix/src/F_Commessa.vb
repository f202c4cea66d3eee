Imports System.Data.OleDb

''' <summary>
''' Consultation of a job order (TabellaCommesse): the documents linked to it, their due dates
''' still to settle and settled, and their item lines; printed by StampaCommessa with the sections
''' ticked. Opened on g_IndiceCommessa when set (F_Documenti's "open job" button).
''' </summary>
Public Class F_Commessa

    ''' <summary>
    ''' Raised while the code itself changes CodiceCommessa, both when filling its list and when
    ''' writing its text, so SelectedIndexChanged does not start a second CaricaCommessa.
    ''' </summary>
    Dim NonCaricare As Boolean

    Private Sub F_Commessa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        If g_IconaFormImposta Then Me.Icon = g_IconaForm
        NonCaricare = True
        CodiceCommessa.Items.Clear()
        Comando.CommandText = "Select Codice FROM TabellaCommesse ORDER BY Codice"
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            CodiceCommessa.Items.Add(Lettore("Codice").ToString)
        End While
        Lettore.Close()
        NonCaricare = False

        ' The index requested by another form is used once and then reset to 0, so a later opening
        ' without a new request starts with an empty form.
        If g_IndiceCommessa <> 0 Then
            CaricaCommessa("Indice", g_IndiceCommessa.ToString)
            g_IndiceCommessa = 0
        End If
    End Sub

    Private Sub F_Commessa_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A due date changed in F_InserimentoScadenza while this job was shown.
        If g_ModificataScadenzaCommessa Then
            g_ModificataScadenzaCommessa = False
            ' Val of an empty index is 0, so nothing is reloaded while no job order is shown.
            If Val(IndiceCommessa.Text) <> 0 Then CaricaGriglie()
        End If
    End Sub

    Private Sub CodiceCommessa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CodiceCommessa.SelectedIndexChanged
        If NonCaricare Then Exit Sub
        CaricaCommessa("Codice", CodiceCommessa.Text)
    End Sub

    Private Sub CodiceCommessa_KeyDown(sender As Object, e As KeyEventArgs) Handles CodiceCommessa.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops Enter from going any further into the combo box. A code
            ' typed by hand is then looked up just like one picked from the list.
            e.SuppressKeyPress = True
            CaricaCommessa("Codice", CodiceCommessa.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shows the job order found by index or by code, or empties the form when none is found.
    ''' </summary>
    Public Sub CaricaCommessa(ByVal Tramite As String, ByVal Valore As String)
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        If Tramite = "Indice" Then
            Comando.CommandText = "Select * FROM TabellaCommesse WHERE Indice = ?"
            ' OleDb binds parameters by position, so each query has exactly one "?" and the names
            ' given here are not used for matching.
            Comando.Parameters.AddWithValue("@Indice", CInt(Val(Valore)))
        Else
            Comando.CommandText = "Select * FROM TabellaCommesse WHERE Codice = ?"
            Comando.Parameters.AddWithValue("@Codice", Valore)
        End If
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        NonCaricare = True
        If Lettore.Read Then
            IndiceCommessa.Text = Lettore("Indice").ToString
            CodiceCommessa.Text = Lettore("Codice").ToString
            DescrizioneCommessa.Text = Lettore("Descrizione").ToString
            AnnotazioniCommessa.Text = Lettore("Annotazioni").ToString
        Else
            IndiceCommessa.Text = ""
            DescrizioneCommessa.Text = ""
            AnnotazioniCommessa.Text = ""
        End If
        NonCaricare = False
        Lettore.Close()
        Text = "Commessa " & CodiceCommessa.Text & " - " & DescrizioneCommessa.Text
        ' The grids are refilled from IndiceCommessa, which has just been set or emptied above.
        CaricaGriglie()
    End Sub

    ''' <summary>
    ''' Fills a grid with the rows of a query on the job order's index.
    ''' </summary>
    Private Sub Riempi(ByVal Griglia As DataGridView, ByVal Sql As String)
        ' Each query given to this routine has exactly one placeholder, bound to the job order now
        ' shown. A new DataTable replaces whatever the grid was showing.
        Dim Comando As New OleDbCommand(Sql, ConnessioneDB)
        Dim Tabella As New DataTable
        Comando.Parameters.AddWithValue("@IndiceCommessa", CInt(Val(IndiceCommessa.Text)))
        Dim Adattatore As New OleDbDataAdapter(Comando)
        Adattatore.Fill(Tabella)
        Griglia.DataSource = Tabella
        Griglia.ClearSelection()
    End Sub

    Public Sub CaricaGriglie()
        Riempi(GrigliaDocumenti, "Select Indice, TipoDocumento as Documento, NumeroDocumento as Numero, SerieDocumento as Serie, DataDocumento as Data, RagioneSociale as Intestatario, TotaleDocumento as Totale FROM TabellaDocumenti WHERE IndiceCommessa = ? ORDER BY DataDocumento, NumeroDocumento")
        ' The two due-date grids split rows on Saldata: "<> 1" and "= 1". A row whose Saldata is
        ' null matches neither comparison, so it appears in neither grid.
        Riempi(GrigliaScadenzeDaSaldare, "Select Data, Anagrafica, RiferimentoDocumentoInterno as Riferimento, Dare, Avere, ResiduoDaPagare as Residuo FROM TabellaScadenze WHERE IndiceCommessa = ? and Saldata <> 1 ORDER BY Data, Indice")
        Riempi(GrigliaScadenzeSaldate, "Select Data, Anagrafica, RiferimentoDocumentoInterno as Riferimento, Dare, Avere FROM TabellaScadenze WHERE IndiceCommessa = ? and Saldata = 1 ORDER BY Data, Indice")
        ' Item lines belong to the job order only through their document, hence the join on the
        ' document index.
        Riempi(GrigliaArticoli, "Select TabellaRighe.Codice, TabellaRighe.Descrizione255 as Descrizione, TabellaRighe.UM, TabellaRighe.Qta, TabellaRighe.Totale, TabellaRighe.TipoDocumento as Documento, TabellaRighe.NumeroDocumento as Numero FROM TabellaRighe INNER JOIN TabellaDocumenti ON TabellaDocumenti.Indice = TabellaRighe.IndiceDocumento WHERE TabellaDocumenti.IndiceCommessa = ? ORDER BY TabellaRighe.DataDocumento, TabellaRighe.IndiceDocumento, TabellaRighe.Indice")
        ' The column exists only after binding. Indice is kept, though hidden, because the double
        ' click reads it.
        If GrigliaDocumenti.Columns.Contains("Indice") Then GrigliaDocumenti.Columns("Indice").Visible = False
    End Sub

    Private Sub GrigliaDocumenti_DoubleClick(sender As Object, e As EventArgs) Handles GrigliaDocumenti.DoubleClick
        If GrigliaDocumenti.CurrentRow Is Nothing Then Exit Sub
        ' The document index is set before F_Documenti is closed and shown again. Closing the
        ' default instance makes Show create a new window, which then loads that document.
        g_IndiceDocumento = Val(GrigliaDocumenti.CurrentRow.Cells("Indice").Value.ToString)
        F_Documenti.Close()
        F_Documenti.Show()
    End Sub

    Private Sub Stampa_Click(sender As Object, e As EventArgs) Handles Stampa.Click
        If Val(IndiceCommessa.Text) = 0 Then
            MsgBox("Attenzione, selezionare la commessa!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        g_ReportStampa = "StampaCommessa"
        F_AnteprimaDiStampa.Show()
    End Sub

    Private Sub Allegati_Click(sender As Object, e As EventArgs) Handles Allegati.Click
        If Val(IndiceCommessa.Text) = 0 Then Exit Sub
        g_ChiChiamaFinestraAllegati = "Commesse"
        ' Attachments are kept in a folder per job order under PercorsoAllegati. For index 12 the
        ' path is PercorsoAllegati followed by "\Commesse\12".
        PercorsoAllegatiDocumento = PercorsoAllegati & "\Commesse\" & Val(IndiceCommessa.Text)
        F_Allegati.ShowDialog()
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Close()
    End Sub

End Class
