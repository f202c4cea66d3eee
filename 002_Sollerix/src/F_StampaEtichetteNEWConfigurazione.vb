Imports System.Drawing.Printing

''' <summary>
''' Label configurations of F_StampaEtichetteNEW and the printing of the labels. A configuration
''' is a set of TabellaVariabiliNEW rows sharing one IndiceTEXT: its name (NomeVariabile
''' "F_StampaEtichetteNEW_NomeEtichetta", the list F_StampaEtichetteNEW.CaricaNomiEtichette
''' reads), label width and height in mm, font size and barcode kind. F_StampaEtichetteNEW fills
''' Riga1..5, CodiceABarre and NumeroEtichetteDaStampare for each grid row and calls Stampa_Click;
''' the printer is the one chosen there. g_IndiceEtichetta names the configuration to open.
''' </summary>
Public Class F_StampaEtichetteNEWConfigurazione

    ''' <summary>
    ''' These five strings are the NomeVariabile values of a configuration's rows.
    ''' CaricaConfigurazione, SalvaConfigurazione and CaricaIndiceDaNome all use these constants, so
    ''' changing one changes both reading and writing, but rows already stored under the old string
    ''' are then no longer read.
    ''' </summary>
    Private Const VarNome As String = "F_StampaEtichetteNEW_NomeEtichetta"
    Private Const VarLarghezza As String = "F_StampaEtichetteNEW_Larghezza"
    Private Const VarAltezza As String = "F_StampaEtichetteNEW_Altezza"
    Private Const VarCarattere As String = "F_StampaEtichetteNEW_DimensioneCarattere"
    Private Const VarTipoCodice As String = "F_StampaEtichetteNEW_TipoCodice"

    ''' <summary>
    ''' A single PrintDocument is reused for every print from this form. WithEvents routes its
    ''' PrintPage event to Documento_PrintPage, and its PrinterSettings and page settings carry over
    ''' from one print to the next.
    ''' </summary>
    Private WithEvents Documento As New PrintDocument
    ''' <summary>
    ''' Holds the labels still to print in the current job. Stampa_Click sets it before Print, and
    ''' Documento_PrintPage counts it down and ends the job at zero.
    ''' </summary>
    Private EtichetteRimaste As Integer
    ''' <summary>
    ''' True while code itself fills or sets NomeEtichetta, so the SelectedIndexChanged this raises
    ''' does not start a database reload in the middle of the change.
    ''' </summary>
    Private NonCaricare As Boolean

    Private Sub F_StampaEtichetteNEWConfigurazione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        ' The order matters: the names are listed first, then Nuova sets the defaults, then a
        ' requested configuration overwrites them. Any variable with no stored row keeps its
        ' default.
        CaricaNomi()
        Nuova()
        If g_IndiceEtichetta <> "" Then CaricaConfigurazione(g_IndiceEtichetta, "")
    End Sub

    ''' <summary>
    ''' Lists the names of the saved configurations.
    ''' </summary>
    Public Sub CaricaNomi()
        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        ' The shown name is kept across Items.Clear and restored afterwards, so refreshing the
        ' list does not lose what the user typed or picked.
        Dim Testo As String = NomeEtichetta.Text
        NonCaricare = True
        NomeEtichetta.Items.Clear()
        Comando.CommandText = "Select ValoreString FROM TabellaVariabiliNEW WHERE NomeVariabile = ? ORDER BY Indice"
        Comando.Parameters.AddWithValue("NomeVariabile", VarNome)
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        Do While Rs.Read
            ' Rows with a null name are not listed.
            If Not IsDBNull(Rs("ValoreString")) Then NomeEtichetta.Items.Add(Rs("ValoreString"))
        Loop
        Rs.Close()
        NomeEtichetta.Text = Testo
        NonCaricare = False
    End Sub

    ' Defaults of a new configuration: a 70 x 36 mm label, 10 pt, EAN13 code.
    Private Sub Nuova()
        Indice.Text = ""
        Larghezza.Text = "70"
        Altezza.Text = "36"
        DimensioneCarattere.Text = "10"
        TipoCodice.Text = "EAN13"
        ' The count is reset only when empty, so a number already entered survives Nuova,
        ' including the call from Cancella_Click.
        If NumeroEtichetteDaStampare.Text = "" Then NumeroEtichetteDaStampare.Text = "1"
    End Sub

    ''' <summary>
    ''' Loads the configuration with this IndiceTEXT or, when IndiceTEXT is empty, with this name.
    ''' Returns False when there is none.
    ''' </summary>
    Public Function CaricaConfigurazione(ByVal IndiceTEXT As String, ByVal Nome As String) As Boolean
        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        Comando.Connection = ConnessioneDB
        If IndiceTEXT = "" Then
            ' If several configurations share a name, only the first row read supplies the key. If
            ' none matches, IndiceTEXT stays empty and the function returns False before the
            ' second query.
            Comando.CommandText = "Select IndiceTEXT FROM TabellaVariabiliNEW WHERE NomeVariabile = ? and ValoreString = ?"
            Comando.Parameters.AddWithValue("NomeVariabile", VarNome)
            Comando.Parameters.AddWithValue("ValoreString", Nome)
            Rs = Comando.ExecuteReader
            If Rs.Read Then IndiceTEXT = Rs("IndiceTEXT")
            Rs.Close()
            If IndiceTEXT = "" Then Return False
        End If
        ' The command is reused. OleDb parameters bind by position to the ? marks, so the
        ' name-lookup parameters must be removed before the key is bound.
        Comando.Parameters.Clear()
        Comando.CommandText = "Select * FROM TabellaVariabiliNEW WHERE IndiceTEXT = ?"
        Comando.Parameters.AddWithValue("IndiceTEXT", IndiceTEXT)
        Rs = Comando.ExecuteReader
        Dim Trovata As Boolean = False
        ' NonCaricare is set because assigning NomeEtichetta.Text below would otherwise re-enter
        ' CaricaConfigurazione through SelectedIndexChanged.
        NonCaricare = True
        Do While Rs.Read
            Trovata = True
            ' Unknown variable names are ignored. Fields with no row keep their current value, so
            ' a configuration stored without TipoCodice shows whatever code kind was on screen
            ' before.
            Select Case CStr(Rs("NomeVariabile"))
                Case VarNome : NomeEtichetta.Text = Rs("ValoreString")
                Case VarLarghezza : Larghezza.Text = Rs("ValoreDouble")
                Case VarAltezza : Altezza.Text = Rs("ValoreDouble")
                Case VarCarattere : DimensioneCarattere.Text = Rs("ValoreDouble")
                Case VarTipoCodice : TipoCodice.Text = Rs("ValoreString")
            End Select
        Loop
        Rs.Close()
        NonCaricare = False
        ' Indice changes only on success. When nothing is found, the key of the previously loaded
        ' configuration stays in place.
        If Trovata Then Indice.Text = IndiceTEXT
        Return Trovata
    End Function

    Private Sub NomeEtichetta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NomeEtichetta.SelectedIndexChanged
        If NonCaricare Then Exit Sub
        CaricaConfigurazione("", NomeEtichetta.Text)
    End Sub

    ''' <summary>
    ''' Saves the shown configuration (new when Indice is empty). An empty name or a size that is
    ''' not a positive number is refused.
    ''' </summary>
    Public Function SalvaConfigurazione() As Boolean
        If Trim(NomeEtichetta.Text) = "" Then
            MsgBox("Attenzione, inserire il nome dell'etichetta!", MsgBoxStyle.Exclamation)
            NomeEtichetta.Focus()
            Return False
        End If
        ' Or evaluates all three conversions. The message covers any of the three being zero or
        ' negative.
        If ConvertiInNumero(Larghezza.Text) <= 0 Or ConvertiInNumero(Altezza.Text) <= 0 Or ConvertiInNumero(DimensioneCarattere.Text) <= 0 Then
            MsgBox("Attenzione, larghezza, altezza e carattere devono essere maggiori di zero!", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' Another configuration with the same name would make the name lookup ambiguous.
        Dim Esistente As String = Indice.Text
        ' This allows renaming or re-saving a configuration under its own name. For example,
        ' editing key A named "Piccola" while key B is also named "Piccola" is refused, but if
        ' only A has that name the lookup returns A, which equals Esistente, and the save goes on.
        If CaricaIndiceDaNome(Trim(NomeEtichetta.Text)) <> "" And CaricaIndiceDaNome(Trim(NomeEtichetta.Text)) <> Esistente Then
            MsgBox("Attenzione, esiste già un'etichetta con questo nome!", MsgBoxStyle.Exclamation)
            Return False
        End If
        ' A new key is "ETI" followed by 17 digits running from the year down to milliseconds.
        If Indice.Text = "" Then Indice.Text = "ETI" & Now.ToString("yyyyMMddHHmmssfff")

        Dim Comando As New OleDb.OleDbCommand
        Comando.Connection = ConnessioneDB
        ' All rows of this key are deleted and the five are written again. Any variable no longer
        ' written here therefore disappears from storage on the next save.
        Comando.CommandText = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = ?"
        Comando.Parameters.AddWithValue("IndiceTEXT", Indice.Text)
        Comando.ExecuteNonQuery()
        ' Nothing becomes NULL in ScriviValore. The name is stored trimmed because the duplicate
        ' check above looks it up trimmed.
        ScriviValore(Comando, VarNome, Trim(NomeEtichetta.Text), Nothing)
        ScriviValore(Comando, VarLarghezza, Nothing, ConvertiInNumero(Larghezza.Text))
        ScriviValore(Comando, VarAltezza, Nothing, ConvertiInNumero(Altezza.Text))
        ScriviValore(Comando, VarCarattere, Nothing, ConvertiInNumero(DimensioneCarattere.Text))
        ScriviValore(Comando, VarTipoCodice, TipoCodice.Text, Nothing)
        Comando.Dispose()
        ' The list is refilled so a new or renamed configuration appears at once.
        CaricaNomi()
        Return True
    End Function

    Private Function CaricaIndiceDaNome(ByVal Nome As String) As String
        Dim Comando As New OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        CaricaIndiceDaNome = ""
        Comando.CommandText = "Select IndiceTEXT FROM TabellaVariabiliNEW WHERE NomeVariabile = ? and ValoreString = ?"
        Comando.Parameters.AddWithValue("NomeVariabile", VarNome)
        Comando.Parameters.AddWithValue("ValoreString", Nome)
        Comando.Connection = ConnessioneDB
        Rs = Comando.ExecuteReader
        If Rs.Read Then CaricaIndiceDaNome = Rs("IndiceTEXT")
        Rs.Close()
    End Function

    ''' <summary>
    ''' ScriviValore reuses the caller's command and connection and takes the key from Indice.Text,
    ''' so Indice must be set before the first call. Each call clears the previous parameters first.
    ''' </summary>
    Private Sub ScriviValore(ByVal Comando As OleDb.OleDbCommand, ByVal Nome As String, ByVal Testo As Object, ByVal Numero As Object)
        Comando.Parameters.Clear()
        Comando.CommandText = "INSERT INTO TabellaVariabiliNEW (IndiceTEXT, NomeVariabile, ValoreString, ValoreDouble) VALUES (?, ?, ?, ?)"
        Comando.Parameters.AddWithValue("IndiceTEXT", Indice.Text)
        Comando.Parameters.AddWithValue("NomeVariabile", Nome)
        Comando.Parameters.AddWithValue("ValoreString", IIf(Testo Is Nothing, DBNull.Value, Testo))
        Comando.Parameters.AddWithValue("ValoreDouble", IIf(Numero Is Nothing, DBNull.Value, Numero))
        Comando.ExecuteNonQuery()
    End Sub

    Private Sub Salva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Salva.Click
        If SalvaConfigurazione() Then MsgBox("Configurazione salvata!", MsgBoxStyle.Information)
    End Sub

    Private Sub Cancella_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancella.Click
        ' An unsaved configuration has no stored rows to delete.
        If Indice.Text = "" Then Exit Sub
        If MsgBox("Cancellare la configurazione """ & NomeEtichetta.Text & """?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Dim Comando As New OleDb.OleDbCommand
        Comando.CommandText = "DELETE FROM TabellaVariabiliNEW WHERE IndiceTEXT = ?"
        Comando.Parameters.AddWithValue("IndiceTEXT", Indice.Text)
        Comando.Connection = ConnessioneDB
        Comando.ExecuteNonQuery()
        Comando.Dispose()
        ' The name is cleared first so that CaricaNomi, which restores the text it found, leaves
        ' the box empty.
        NomeEtichetta.Text = ""
        Nuova()
        CaricaNomi()
    End Sub

    Private Sub Chiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints NumeroEtichetteDaStampare labels with the current lines on the printer chosen in
    ''' F_StampaEtichetteNEW (the default printer otherwise), in the size of the configuration
    ''' named in NomeEtichetta.
    ''' </summary>
    Public Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ' The configuration is reloaded when none is loaded or when the name in the box maps to a
        ' different key, for example after the user typed another name without picking it from the
        ' list. This keeps the printed size matched to the shown name.
        If Indice.Text = "" OrElse CaricaIndiceDaNome(NomeEtichetta.Text) <> Indice.Text Then
            If Not CaricaConfigurazione("", NomeEtichetta.Text) Then
                MsgBox("Configurazione di etichetta non trovata!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        ' Val reads only the leading number, so "3 pezzi" gives 3, "2.6" gives 3 after CInt, and
        ' text with no number gives 0, which prints nothing.
        EtichetteRimaste = CInt(Val(NumeroEtichetteDaStampare.Text))
        If EtichetteRimaste <= 0 Then Exit Sub

        ' When the check fails, PrinterName is left untouched and keeps the value from this
        ' document's earlier prints, if there were any.
        If VerificaFormAperto("F_StampaEtichetteNEW") AndAlso F_StampaEtichetteNEW.Stampante.Text <> "" Then
            Documento.PrinterSettings.PrinterName = F_StampaEtichetteNEW.Stampante.Text
        End If
        ' Hundredths of an inch: 70 mm gives 276.
        Dim Formato As New PaperSize("Etichetta", CInt(ConvertiInNumero(Larghezza.Text) / 25.4 * 100), CInt(ConvertiInNumero(Altezza.Text) / 25.4 * 100))
        Documento.DefaultPageSettings.PaperSize = Formato
        ' Zero margins, together with drawing in PageBounds, place the label's content from the
        ' paper edge.
        Documento.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
        Documento.DocumentName = "Etichette " & NomeEtichetta.Text
        Documento.Print()
    End Sub

    ''' <summary>
    ''' Each page is one label. With 3 requested, pages are drawn while the counter goes 3, 2, 1,
    ''' and the job ends when it reaches 0.
    ''' </summary>
    Private Sub Documento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles Documento.PrintPage
        DisegnaEtichetta(e.Graphics, e.PageBounds)
        EtichetteRimaste -= 1
        e.HasMorePages = EtichetteRimaste > 0
    End Sub

    ''' <summary>
    ''' Draws one label in Area: the non-empty lines Riga1..5, then the code as EAN-13 bars (13
    ''' digits) or as text.
    ''' </summary>
    Public Sub DisegnaEtichetta(ByVal G As Graphics, ByVal Area As Rectangle)
        ' Sizes below 4 points, such as 2, are drawn at 4.
        Dim Dimensione As Single = CSng(Math.Max(4, ConvertiInNumero(DimensioneCarattere.Text)))
        Dim Y As Single = Area.Top + 4
        Using Carattere As New Font("Arial", Dimensione)
            For Each Testo As String In New String() {Riga1.Text, Riga2.Text, Riga3.Text, Riga4.Text, Riga5.Text}
                ' Blank lines take no space, so the lines below them move up.
                If Trim(Testo) <> "" Then
                    G.DrawString(Testo, Carattere, Brushes.Black, New RectangleF(Area.Left + 4, Y, Area.Width - 8, Carattere.GetHeight()))
                    Y += Carattere.GetHeight()
                End If
            Next
            Dim Codice As String = Trim(CodiceABarre.Text)
            If Codice <> "" And TipoCodice.Text <> "Nessuno" Then
                ' The code area starts under the last drawn line and is at least 10 high, even
                ' when the text has already used up the label.
                Dim Spazio As New RectangleF(Area.Left + 4, Y + 2, Area.Width - 8, Math.Max(10, Area.Bottom - Y - 4))
                ' A code that fails the EAN-13 check, or any code kind other than EAN13 and
                ' Nessuno, is printed as plain text.
                If TipoCodice.Text = "EAN13" AndAlso ModuliEAN13(Codice) <> "" Then
                    DisegnaEAN13(G, Codice, Spazio, Carattere)
                Else
                    G.DrawString(Codice, Carattere, Brushes.Black, Spazio)
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The 95 modules of an EAN-13 code ("1" = bar), or "" when Codice is not 13 digits with the
    ''' right check digit.
    ''' </summary>
    Public Shared Function ModuliEAN13(ByVal Codice As String) As String
        Dim L() As String = {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
        Dim Gc() As String = {"0100111", "0110011", "0011011", "0100001", "0011101", "0111001", "0000101", "0010001", "0001001", "0010111"}
        Dim R() As String = {"1110010", "1100110", "1101100", "1000010", "1011100", "1001110", "1010000", "1000100", "1001000", "1110100"}
        Dim Parita() As String = {"LLLLLL", "LLGLGG", "LLGGLG", "LLGGGL", "LGLLGG", "LGGLLG", "LGGGLL", "LGLGLG", "LGLGGL", "LGGLGL"}
        If Len(Codice) <> 13 OrElse Not Codice.All(Function(C) Char.IsDigit(C)) Then Return ""
        Dim Somma As Integer = 0
        ' Digits in even positions weigh 1 and odd positions weigh 3. For 5901234123457, the first
        ' twelve digits sum to 83, and (10 - 3) Mod 10 = 7 matches the last digit.
        For i As Integer = 0 To 11
            Somma += (AscW(Codice(i)) - 48) * IIf(i Mod 2 = 0, 1, 3)
        Next
        ' The outer Mod 10 turns a sum ending in 0 into check digit 0 instead of 10.
        If (10 - Somma Mod 10) Mod 10 <> AscW(Codice(12)) - 48 Then Return ""
        ' The start guard is 101, then six left digits of 7 modules each, the centre 01010, six
        ' right digits, and the end guard 101: 3 + 42 + 5 + 42 + 3 = 95.
        Dim Moduli As String = "101"
        ' The first digit gets no bars of its own. It picks the L/G pattern of digits 2 to 7, so 5
        ' selects "LGGLLG".
        Dim Schema As String = Parita(AscW(Codice(0)) - 48)
        For i As Integer = 1 To 6
            Dim Cifra As Integer = AscW(Codice(i)) - 48
            Moduli &= IIf(Schema(i - 1) = "L"c, L(Cifra), Gc(Cifra))
        Next
        Moduli &= "01010"
        ' The right half always uses the R set, whatever the first digit is.
        For i As Integer = 7 To 12
            Moduli &= R(AscW(Codice(i)) - 48)
        Next
        Return Moduli & "101"
    End Function

    Private Sub DisegnaEAN13(ByVal G As Graphics, ByVal Codice As String, ByVal Spazio As RectangleF, ByVal Carattere As Font)
        Dim Moduli As String = ModuliEAN13(Codice)
        ' Each module is the area's width divided by 95, so a 95-wide area gives bars 1 unit per
        ' module.
        Dim Modulo As Single = Spazio.Width / Moduli.Length
        ' Room for one text line is kept under the bars, with the bars at least 5 high.
        Dim AltezzaBarre As Single = Math.Max(5, Spazio.Height - Carattere.GetHeight())
        For i As Integer = 0 To Moduli.Length - 1
            If Moduli(i) = "1"c Then G.FillRectangle(Brushes.Black, Spazio.Left + i * Modulo, Spazio.Top, Modulo, AltezzaBarre)
        Next
        ' The 13 digits are drawn as one left-aligned string under the bars.
        G.DrawString(Codice, Carattere, Brushes.Black, Spazio.Left, Spazio.Top + AltezzaBarre)
    End Sub

End Class
