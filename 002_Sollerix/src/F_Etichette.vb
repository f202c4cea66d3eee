Imports System.Drawing.Printing

''' <summary>
''' Parcel label (sticker for a parcel): the recipient taken from g_RagioneSocialeEtichettePacchi
''' and g_Riga1..3EtichettePacchi (set by the customer card, the documents and the service card),
''' shown for a last edit and printed on one page. Line 3 (notes) is printed only when
''' StampaNoteEtichettaPacco is checked; callers hide that box when there are no notes.
''' </summary>
Public Class F_Etichette

    Private WithEvents Documento As New PrintDocument

    Private Sub F_Etichette_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        RagioneSociale.Text = g_RagioneSocialeEtichettePacchi
        Riga1.Text = g_Riga1EtichettePacchi
        Riga2.Text = g_Riga2EtichettePacchi
        Riga3.Text = g_Riga3EtichettePacchi
        StampaNoteEtichettaPacco.Checked = g_StampaNoteEtichettePacchi
        StampaLogoMittente.Checked = g_StampaLogoMittenteEtichettePacchi
        Riga3.Visible = StampaNoteEtichettaPacco.Visible
    End Sub

    Private Sub F_Etichette_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The two choices are remembered for the next label of this session.
        g_StampaNoteEtichettePacchi = StampaNoteEtichettaPacco.Checked
        g_StampaLogoMittenteEtichettePacchi = StampaLogoMittente.Checked
    End Sub

    ''' <summary>
    ''' The lines that go on the label, in order.
    ''' </summary>
    Public Function RigheEtichetta() As List(Of String)
        Dim Righe As New List(Of String)
        Righe.Add(RagioneSociale.Text)
        Righe.Add(Riga1.Text)
        Righe.Add(Riga2.Text)
        If StampaNoteEtichettaPacco.Visible And StampaNoteEtichettaPacco.Checked And Trim(Riga3.Text) <> "" Then Righe.Add(Riga3.Text)
        Return Righe
    End Function

    ''' <summary>
    ''' Draws the label inside Area: optional sender logo on top, then "Destinatario:" and the
    ''' recipient lines, the name in bold.
    ''' </summary>
    Public Sub DisegnaEtichetta(ByVal G As Graphics, ByVal Area As Rectangle)
        Dim Y As Single = Area.Top
        G.DrawRectangle(Pens.Black, Area)
        If StampaLogoMittente.Checked AndAlso g_FileLogoTmp <> "" AndAlso System.IO.File.Exists(g_FileLogoTmp) Then
            Using Logo As Image = Image.FromFile(g_FileLogoTmp)
                Dim Altezza As Integer = Math.Min(80, Area.Height \ 4)
                Dim Larghezza As Integer = CInt(Logo.Width * Altezza / Math.Max(1, Logo.Height))
                G.DrawImage(Logo, Area.Left + 10, CInt(Y) + 10, Larghezza, Altezza)
                Y += Altezza + 20
            End Using
        End If
        Using Piccolo As New Font("Arial", 10), Grassetto As New Font("Arial", 18, FontStyle.Bold), Normale As New Font("Arial", 16)
            G.DrawString("Destinatario:", Piccolo, Brushes.Black, Area.Left + 10, Y + 10)
            Y += 35
            Dim Righe As List(Of String) = RigheEtichetta()
            For n As Integer = 0 To Righe.Count - 1
                Dim Carattere As Font = IIf(n = 0, Grassetto, Normale)
                G.DrawString(Righe(n), Carattere, Brushes.Black, New RectangleF(Area.Left + 30, Y, Area.Width - 40, 60))
                Y += Carattere.GetHeight() + 8
            Next
        End Using
    End Sub

    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles Documento.PrintPage
        ' The label takes the upper half of the sheet.
        Dim Area As New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height \ 2)
        DisegnaEtichetta(e.Graphics, Area)
        e.HasMorePages = False
    End Sub

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        If Trim(RagioneSociale.Text) = "" Then
            MsgBox("Attenzione la ragione sociale del destinatario dev'essere valorizzata!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Documento.DocumentName = "Etichetta pacco - " & RagioneSociale.Text
        Using Anteprima As New PrintPreviewDialog
            Anteprima.Document = Documento
            Anteprima.WindowState = FormWindowState.Maximized
            Anteprima.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

End Class
