Imports System.Data.OleDb

''' <summary>
''' Picks the lot of an item (or types a new one) for a document line; the choice goes back
''' through g_NumeroLottoSelezionato and g_ScadenzaLottoSelezionato. Lots already expired at
''' g_DataRiferimentoScadenza are shown in red.
''' </summary>
Public Class F_InserimentoNumeroLotto

    ''' <summary>
    ''' The two results are emptied when the form is built. Only Conferma fills them, so a caller
    ''' that finds them empty knows no lot was confirmed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        g_NumeroLottoSelezionato = ""
        g_ScadenzaLottoSelezionato = ""
    End Sub

    Private Sub F_InserimentoNumeroLotto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
    End Sub

    ''' <summary>
    ''' Lists the active lots of CodiceArticolo, the nearest expiry first.
    ''' </summary>
    Public Sub AggiornaGrigliaLotti()
        Dim Comando As New OleDbCommand
        Dim Lettore As OleDbDataReader

        GrigliaLotti.Rows.Clear()
        GrigliaLotti.Columns.Clear()
        GrigliaLotti.Columns.Add("NumeroLotto", "Lotto")
        GrigliaLotti.Columns.Add("ScadenzaLotto", "Scadenza")
        GrigliaLotti.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' OleDb binds the ? placeholders by position, so the parameter added next fills it
        ' whatever its name. Expired but active lots are still listed, sorted by expiry and then
        ' by lot number.
        g_Comando = "Select NumeroLotto, ScadenzaLotto FROM TabellaLotti WHERE CodiceArticoloAssociato = ? and Attivo = 1 ORDER BY ScadenzaLotto, NumeroLotto"
        Comando.Parameters.AddWithValue("@CodiceArticoloAssociato", CodiceArticolo.Text)
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDB
        Lettore = Comando.ExecuteReader
        While Lettore.Read
            Dim Scadenza As String = ""
            ' A null expiry shows an empty cell and is never coloured red.
            If Not IsDBNull(Lettore("ScadenzaLotto")) Then Scadenza = FormatDateTime(Lettore("ScadenzaLotto"), DateFormat.ShortDate)
            GrigliaLotti.Rows.Add(Lettore("NumeroLotto").ToString, Scadenza)
            ' Red only when both dates are valid and the expiry is strictly earlier. For example,
            ' 10/03 against a reference of 11/03 turns red, while 11/03 against 11/03 stays black.
            If Scadenza <> "" And IsDateCris(g_DataRiferimentoScadenza) Then
                ' The row just added is the last one, so RowCount - 1 addresses it.
                If DateValue(Scadenza) < DateValue(g_DataRiferimentoScadenza) Then GrigliaLotti.Rows(GrigliaLotti.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
            End If
        End While
        ' The reader is closed before any other command runs on ConnessioneDB.
        Lettore.Close()
        GrigliaLotti.ClearSelection()
    End Sub

    Private Sub GrigliaLotti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaLotti.CellClick
        ' A click on the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        NumeroLotto.Text = Convert.ToString(GrigliaLotti.Rows(e.RowIndex).Cells(0).Value)
        ScadenzaLotto.Text = Convert.ToString(GrigliaLotti.Rows(e.RowIndex).Cells(1).Value)
    End Sub

    Private Sub GrigliaLotti_DoubleClick(sender As Object, e As EventArgs) Handles GrigliaLotti.DoubleClick
        ' Confirms whatever the fields hold. On a row, the CellClick of the same clicks has
        ' already copied it there.
        Conferma_Click(sender, e)
    End Sub

    Private Sub Conferma_Click(sender As Object, e As EventArgs) Handles Conferma.Click
        ' An empty expiry is accepted, and so is an empty lot number. Only non-empty text that is
        ' not a date is refused.
        If Trim(ScadenzaLotto.Text) <> "" And Not IsDateCris(ScadenzaLotto.Text) Then
            MsgBox("Attenzione, la data di scadenza del lotto non è corretta!", MsgBoxStyle.Critical)
            ScadenzaLotto.Focus()
            Exit Sub
        End If
        g_NumeroLottoSelezionato = Trim(NumeroLotto.Text)
        g_ScadenzaLottoSelezionato = Trim(ScadenzaLotto.Text)
        Close()
    End Sub

    Private Sub Annulla_Click(sender As Object, e As EventArgs) Handles Annulla.Click
        g_NumeroLottoSelezionato = ""
        g_ScadenzaLottoSelezionato = ""
        Close()
    End Sub

End Class
