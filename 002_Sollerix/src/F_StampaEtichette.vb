Imports System.Drawing.Printing

''' <summary>
''' The older label sheet (main window "Stampa etichette", and the rows of a document from
''' F_Documenti): one grid row per item with the number of labels, printed three across and
''' eight down on A4. Columns: 0 item index, 1 item code (hidden), 2 code as typed, 3 description,
''' 4 extra text, 5 price, 6 number of labels, 7 barcode. Campo1 is a heading printed on every
''' label. Typing a code in column 2 fills the row from the item.
''' </summary>
Public Class F_StampaEtichette

    ' Running total of labels, kept by the callers that add rows (F_Documenti) and by CalcolaTotale.
    Public NumeroEtichetteDaStampareTMP As Integer

    Private WithEvents Documento As New PrintDocument
    Private Etichette As New List(Of String())
    Private Prossima As Integer

    Public Sub New()
        InitializeComponent()
        ' The columns exist before any caller adds rows right after Show.
        Dim Nomi() As String = {"IndiceArticolo", "CodiceArticolo", "Codice", "Descrizione", "TestoAggiuntivo", "Prezzo", "NumeroEtichette", "CodiceABarre"}
        Dim Titoli() As String = {"Indice", "Codice", "Codice", "Descrizione", "Testo aggiuntivo", "Prezzo", "N° etichette", "Codice a barre"}
        Dim Larghezze() As Integer = {50, 80, 120, 280, 150, 80, 80, 120}
        For n As Integer = 0 To 7
            Dim Colonna As New DataGridViewTextBoxColumn
            Colonna.Name = Nomi(n)
            Colonna.HeaderText = Titoli(n)
            Colonna.Width = Larghezze(n)
            Colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            If n = 5 Or n = 6 Then Colonna.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GrigliaStampaEtichette.Columns.Add(Colonna)
        Next
        GrigliaStampaEtichette.Columns(0).Visible = False
        GrigliaStampaEtichette.Columns(1).Visible = False
    End Sub

    Private Sub F_StampaEtichette_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Campo1.Text = LeggiVarString("F_StampaEtichette_Intestazione")
    End Sub

    Private Sub F_StampaEtichette_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ScriviVarString("F_StampaEtichette_Intestazione", Campo1.Text)
    End Sub

    ''' <summary>
    ''' A code typed in column 2 fills the row from TabellaArticoli (sale price list 1, VAT
    ''' included, and the first barcode); a new row gets one label. Column 6 changes recount.
    ''' </summary>
    Private Sub GrigliaStampaEtichette_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GrigliaStampaEtichette.CellEndEdit
        Dim Riga As DataGridViewRow = GrigliaStampaEtichette.Rows(e.RowIndex)
        ' Mono keeps a code typed into the last (new) row there until the edit has ended, reading
        ' empty: the row is filled once the grid has added it.
        If Riga.IsNewRow Then
            BeginInvoke(New DataGridViewCellEventHandler(AddressOf GrigliaStampaEtichette_CellEndEdit), sender, e)
            Exit Sub
        End If
        If e.ColumnIndex = 2 Then
            Dim Codice As String = Trim(CStr(Riga.Cells(2).FormattedValue))
            Dim IndiceArticolo As Long = TrovaIndiceArticoloDaCodice(Codice)
            If IndiceArticolo = 0 Then
                If Codice <> "" Then MsgBox("Articolo non trovato!", MsgBoxStyle.Exclamation)
            Else
                Riga.Cells(0).Value = IndiceArticolo
                Riga.Cells(1).Value = Codice
                Riga.Cells(3).Value = TrovaDatiArticolo(Codice, "Descrizione")
                Riga.Cells(5).Value = FormatNumber(TrovaPrezzoArticoloDaCodice(Codice, "Vendita 1", True, ""), g_DecimaliPrezzo)
                Riga.Cells(7).Value = TrovaCodiceABarreArticolo(Codice)
                If Val(CStr(Riga.Cells(6).FormattedValue)) = 0 Then Riga.Cells(6).Value = 1
            End If
        End If
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' Recounts the labels of all rows into NumeroEtichetteDaStampareTMP and the label below the grid.
    ''' </summary>
    Public Sub CalcolaTotale()
        NumeroEtichetteDaStampareTMP = 0
        For Each Riga As DataGridViewRow In GrigliaStampaEtichette.Rows
            If Not Riga.IsNewRow Then NumeroEtichetteDaStampareTMP += CInt(Int(Val(CStr(Riga.Cells(6).FormattedValue))))
        Next
        LabelEtichetteDaStampare.Text = NumeroEtichetteDaStampareTMP & " Etichette da stampare"
    End Sub

    ''' <summary>
    ''' One entry per label to print (heading, description, extra text, price, barcode), each row
    ''' repeated by its number of labels.
    ''' </summary>
    Public Function ElencoEtichette() As List(Of String())
        Dim Elenco As New List(Of String())
        For Each Riga As DataGridViewRow In GrigliaStampaEtichette.Rows
            If Riga.IsNewRow Then Continue For
            Dim Quante As Integer = CInt(Int(Val(CStr(Riga.Cells(6).FormattedValue))))
            Dim Prezzo As String = Trim(CStr(Riga.Cells(5).FormattedValue))
            If Prezzo <> "" Then Prezzo = "€ " & Prezzo
            For n As Integer = 1 To Quante
                Elenco.Add(New String() {Campo1.Text, CStr(Riga.Cells(3).FormattedValue), CStr(Riga.Cells(4).FormattedValue), Prezzo, CStr(Riga.Cells(7).FormattedValue)})
            Next
        Next
        Return Elenco
    End Function

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ' Without a licence the window works in limited mode: rows can be prepared, not printed
        ' (the same gate as F_StampaEtichetteNEW).
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If
        GrigliaStampaEtichette.EndEdit()
        Etichette = ElencoEtichette()
        If Etichette.Count = 0 Then
            MsgBox("Non ci sono etichette da stampare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Prossima = 0
        Documento.DocumentName = "Etichette"
        Using Anteprima As New PrintPreviewDialog
            Anteprima.Document = Documento
            Anteprima.WindowState = FormWindowState.Maximized
            Anteprima.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Documento_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles Documento.BeginPrint
        Prossima = 0
    End Sub

    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles Documento.PrintPage
        Prossima = DisegnaPagina(e.Graphics, e.MarginBounds, Etichette, Prossima)
        e.HasMorePages = Prossima < Etichette.Count
    End Sub

    ''' <summary>
    ''' Draws labels from Inizio on, 3 across and 8 down inside Area; returns the index of the
    ''' first label not drawn.
    ''' </summary>
    Public Shared Function DisegnaPagina(ByVal G As Graphics, ByVal Area As Rectangle, ByVal Elenco As List(Of String()), ByVal Inizio As Integer) As Integer
        Dim Larghezza As Single = Area.Width / 3.0F
        Dim Altezza As Single = Area.Height / 8.0F
        Dim n As Integer = Inizio
        Using Piccolo As New Font("Arial", 7), Normale As New Font("Arial", 9), Grande As New Font("Arial", 12, FontStyle.Bold)
            For Posto As Integer = 0 To 23
                If n >= Elenco.Count Then Exit For
                Dim X As Single = Area.Left + (Posto Mod 3) * Larghezza
                Dim Y As Single = Area.Top + (Posto \ 3) * Altezza
                Dim E() As String = Elenco(n)
                G.DrawRectangle(Pens.LightGray, X, Y, Larghezza, Altezza)
                G.DrawString(E(0), Piccolo, Brushes.Black, New RectangleF(X + 4, Y + 2, Larghezza - 8, 14))
                G.DrawString(E(1), Normale, Brushes.Black, New RectangleF(X + 4, Y + 16, Larghezza - 8, 30))
                G.DrawString(E(2), Piccolo, Brushes.Black, New RectangleF(X + 4, Y + 46, Larghezza - 8, 14))
                G.DrawString(E(3), Grande, Brushes.Black, New RectangleF(X + 4, Y + Altezza - 40, Larghezza / 2, 22))
                G.DrawString(E(4), Piccolo, Brushes.Black, New RectangleF(X + Larghezza / 2, Y + Altezza - 16, Larghezza / 2 - 4, 14))
                n += 1
            Next
        End Using
        Return n
    End Function

    Private Sub Svuota_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Svuota.Click
        GrigliaStampaEtichette.Rows.Clear()
        CalcolaTotale()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
