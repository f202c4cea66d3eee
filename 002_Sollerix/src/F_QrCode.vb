''' <summary>
''' Reads a text string typed into QrCodeLetto and, when Enter is pressed, extracts customer data
''' from it into the shared g_*QRCode variables, then closes the form. The input is treated as a
''' sequence of "key":"value" pairs. For each known key the parser finds the literal key":" and
''' copies characters up to the next double quote or the end of the string. A missing key leaves its
''' variable empty. Only the Partita IVA value is validated, by ControllaPIVA, and it is blanked
''' when the check fails. Load and AnalizzaStringaLetta both clear every variable, so a caller that
''' reads them after the form closes never sees data from an earlier scan.
''' </summary>
Public Class F_QrCode

    Private Sub F_QrCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm

        ' Clearing on load means that if the form is closed without pressing Enter, every
        ' g_*QRCode variable reads as empty.
        g_RagioneSocialeQRCode = ""
        g_IndirizzoQRCode = ""
        g_CapQRCode = ""
        g_ComuneQRCode = ""
        g_ProvinciaQRCode = ""
        g_PartitaIvaQRCode = ""
        g_CodiceFiscaleQRCode = ""
        g_CodiceDestinatarioQRCode = ""
        g_PECQRCode = ""
    End Sub

    Private Sub QrCodeLetto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QrCodeLetto.KeyPress
        Dim Tasto As Short
        Tasto = Asc(e.KeyChar)
        ' Character code 13 is carriage return, the Enter key. Other keys fall through and are
        ' typed into the box normally.
        If Tasto = 13 Then
            ' The loading indicator is shown before parsing begins, and the form closes as soon as
            ' parsing ends.
            Loading.Visible = True

            AnalizzaStringaLetta(QrCodeLetto.Text)
            Me.Close()
        End If
    End Sub

    Public Sub AnalizzaStringaLetta(ByVal StringaLetta As String)
        Dim indexDB As Integer
        Dim IndiceI As Integer
        Dim IndiceF As Integer
        Dim IndiceC As Integer
        Dim IndiceP As Integer
        Dim IndicePiva As Integer
        Dim IndiceCf As Integer
        Dim IndiceCod As Integer
        Dim IndicePec As Integer
        Dim i As Integer

        Me.Cursor = Cursors.WaitCursor

        ' The variables are reset again because each loop below appends characters. Without this,
        ' a second call would concatenate onto the previous values.
        g_RagioneSocialeQRCode = ""
        g_IndirizzoQRCode = ""
        g_CapQRCode = ""
        g_ComuneQRCode = ""
        g_ProvinciaQRCode = ""
        g_PartitaIvaQRCode = ""
        g_CodiceFiscaleQRCode = ""
        g_CodiceDestinatarioQRCode = ""
        g_PECQRCode = ""

        Dim SearchString As String
        ' Chr(34) is the double quote, so SearchString is denom":" (8 characters). For example, if
        ' it is found at index 2, IndiceI is 2 + 8 = 10, and copying starts right after the
        ' opening quote of the value.
        SearchString = "denom" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        ' When the key is absent, the start index is set to Length. The For loop then runs from
        ' Length to Length-1, executes zero times, and the variable stays empty.
        IndiceI = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        ' Copying stops at the first double quote. If none follows, it runs to the last character
        ' of the string. The search is case-sensitive and takes only the first occurrence.
        For i = IndiceI To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_RagioneSocialeQRCode = g_RagioneSocialeQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "ind" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndiceI = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndiceI To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_IndirizzoQRCode = g_IndirizzoQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "cap" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        ' The same scan as the other fields, using its own index variables.
        IndiceC = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceP = StringaLetta.Length - 1
        For i = IndiceC To IndiceP
            If StringaLetta(i) <> Chr(34) Then
                g_CapQRCode = g_CapQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "com" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndiceI = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndiceI To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_ComuneQRCode = g_ComuneQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "prov" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndiceI = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndiceI To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_ProvinciaQRCode = g_ProvinciaQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "piva" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndicePiva = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndicePiva To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_PartitaIvaQRCode = g_PartitaIvaQRCode & StringaLetta(i)
            Else
                ' The check runs only when the closing quote is reached. A value that runs to the
                ' end of the string without a quote is kept as read.
                If ControllaPIVA(g_PartitaIvaQRCode) = False Then
                    g_PartitaIvaQRCode = ""
                End If
                Exit For
            End If
        Next

        SearchString = "cf" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndiceCf = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndiceCf To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_CodiceFiscaleQRCode = g_CodiceFiscaleQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "cod" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndiceCod = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndiceCod To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_CodiceDestinatarioQRCode = g_CodiceDestinatarioQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        SearchString = "pec" & Chr(34) & ":" & Chr(34)
        indexDB = StringaLetta.IndexOf(SearchString)
        IndicePec = If(indexDB < 0, StringaLetta.Length, indexDB + SearchString.Length)
        IndiceF = StringaLetta.Length - 1
        For i = IndicePec To IndiceF
            If StringaLetta(i) <> Chr(34) Then
                g_PECQRCode = g_PECQRCode & StringaLetta(i)
            Else
                Exit For
            End If
        Next

        ' The cursor is reset only here, at the end of parsing.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub QrCodeLetto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QrCodeLetto.TextChanged
        ' TextChanged fires on every character, so the form caption switches to the processing
        ' message as soon as input starts arriving.
        Text = "Elaborazione ..."
    End Sub

End Class
