' Handles data entry on the contact, tax-code and delivery-destination fields of the registry
' form, and looks up municipalities, postal codes and provinces in a separate OleDb database.
' Enter-key handlers move focus along a fixed chain of fields and swallow the key, and TextChanged
' handlers raise the shared Modificato flag. Leaving the VAT or tax-code field validates it and,
' on a record whose Indice is zero, offers to load a matching existing record. Key releases in
' Cap, Provincia and Comune run lookups that fill hidden result controls (CapTrovato,
' ComuneTrovato, ProvinciaTrovata and the ComuniTrovati list), which Enter or double-click copy
' back and ChiudiCampiRiceraComuni hides and clears. Each lookup reassigns, opens and closes the
' shared ConnessioneDBCOMUNI and overwrites the global g_Comando, so the connection must be closed
' before the next lookup starts.
Imports System.Data.OleDb
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.String
Imports System.Diagnostics

Imports System.Linq

Partial Public Class F_SchedaAnagrafica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves focus to Fax. The same pattern repeats across the form: Asc and Convert.ToInt32
    ''' both yield the character code, and Keys.Enter equals 13, the carriage return that the Enter
    ''' key produces.
    ''' </summary>
    Private Sub CellulareUfficio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CellulareUfficio.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                Fax.Focus()
        End Select
        ' Marking the carriage return as handled keeps it from reaching the text box. Every other
        ' key passes through untouched.
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub Fax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fax.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                Email1.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub Email1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Email1.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                Email2.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub Email2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Email2.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                SitoWeb1.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub SitoWeb1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SitoWeb1.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                SitoWeb2.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The chain skips CodiceDestinazione and goes straight to the destination's company-name
    ''' field.
    ''' </summary>
    Private Sub SitoWeb2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SitoWeb2.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                RagioneSocialeDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' When there are unsaved edits, VerificaModificato decides whether to go on. If it returns
    ''' False, the list of records is not opened.
    ''' </summary>
    Private Sub Ricerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ricerca.Click
        If Modificato Then
            If Not VerificaModificato() Then Exit Sub
        End If
        F_ElencoAnagrafiche.Show()
    End Sub

    ''' <summary>
    ''' Clears any error colour set on the previous LostFocus, so the field looks neutral while it
    ''' is being edited.
    ''' </summary>
    Private Sub PartitaIva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus
        PartitaIva.BackColor = Color.White
    End Sub

    Private Sub PartitaIva_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Validates only two lengths. Eleven characters are checked as a whole. Thirteen characters
    ''' are read as a two-letter prefix plus eleven digits: "it12345678901" becomes "IT12345678901"
    ''' and only "12345678901" is checked. Any other length leaves the colour white, as set by
    ''' GotFocus.
    ''' </summary>
    Private Sub PartitaIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus
        If Len(PartitaIva.Text) = 11 Then
            If Not ControllaPIVA(PartitaIva.Text) Then
                PartitaIva.BackColor = ColorePIvaErrata.BackColor
            Else
                PartitaIva.BackColor = Color.White
            End If
        ElseIf Len(PartitaIva.Text) = 13 Then
            ' Writing Text back raises TextChanged, so Modificato becomes True even when only the
            ' prefix's case changed. Mid with a length past the end just returns the rest of the
            ' string.
            PartitaIva.Text = UCase(Mid(PartitaIva.Text, 1, 2)) & Mid(PartitaIva.Text, 3, Len(PartitaIva.Text))
            If Not ControllaPIVA(Mid(PartitaIva.Text, 3, Len(PartitaIva.Text))) Then
                PartitaIva.BackColor = ColorePIvaErrata.BackColor
            Else
                PartitaIva.BackColor = Color.White
            End If
        End If
        ' The duplicate search runs only when Indice evaluates to zero (Val gives 0 for empty or
        ' non-numeric text) and a VAT number was typed. CercaAnagraficaDa and CaricaDatiAnagrafica
        ' are given the column name to match on.
        If Val(Indice.Text) = 0 And PartitaIva.Text <> "" Then
            If CercaAnagraficaDa("PartitaIva") Then
                If MsgBox("La partita iva corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    CaricaDatiAnagrafica("PartitaIva")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-checks on every key release once exactly 16 characters are present, so the field turns
    ''' red as soon as a complete code fails ControllaCF. Shorter or longer text stays white.
    ''' </summary>
    Private Sub CodiceFiscale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscale.KeyUp
        If Len(CodiceFiscale.Text) = 16 Then
            If Not ControllaCF(CodiceFiscale.Text) Then
                CodiceFiscale.BackColor = Color.Red
            Else
                CodiceFiscale.BackColor = Color.White
            End If
        Else
            CodiceFiscale.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Applies the same check on entry, so a stored invalid code shows red as soon as the field is
    ''' focused.
    ''' </summary>
    Private Sub CodiceFiscale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.GotFocus
        If Len(CodiceFiscale.Text) = 16 Then
            If Not ControllaCF(CodiceFiscale.Text) Then
                CodiceFiscale.BackColor = Color.Red
            Else
                CodiceFiscale.BackColor = Color.White
            End If
        Else
            CodiceFiscale.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The colour is reset unconditionally, so the red warning is visible only while the field has
    ''' focus.
    ''' </summary>
    Private Sub CodiceFiscale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.LostFocus
        CodiceFiscale.BackColor = Color.White

        ' Same duplicate check as for the VAT number, matching on the CodiceFiscale column.
        If Val(Indice.Text) = 0 And CodiceFiscale.Text <> "" Then
            If CercaAnagraficaDa("CodiceFiscale") Then
                If MsgBox("Il codice fiscale corrisponde ad un'anagrafica esistente, caricarla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    CaricaDatiAnagrafica("CodiceFiscale")
                End If
            End If
        End If
    End Sub

    Private Sub CodiceFiscale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceFiscale.TextChanged
        Modificato = True
    End Sub

    Private Sub Altro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.TextChanged
        Modificato = True
    End Sub
    ''' <summary>
    ''' Enter chain: Altro, then NumeroIscrizioneAlbo, then NumeroRea, then DataNascita.
    ''' </summary>
    Private Sub Altro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Altro.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                NumeroIscrizioneAlbo.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub NumeroIscrizioneAlbo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroIscrizioneAlbo.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                NumeroRea.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub NumeroIscrizioneAlbo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroIscrizioneAlbo.TextChanged
        Modificato = True
    End Sub

    Private Sub NumeroRea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles NumeroRea.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                DataNascita.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub NumeroRea_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumeroRea.TextChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' If ChromeInstallato returns a non-empty path, that executable is started with the URL as its
    ''' argument. Otherwise the URL is handed to the shell, which opens it with the registered
    ''' default handler. Any start failure is shown in an error box.
    ''' </summary>
    Private Sub VisitaWeb1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisitaWeb1.Click
        Dim ex As Exception

        If SitoWeb1.Text = "" Then Exit Sub

        Try
            If ChromeInstallato() <> "" Then
                System.Diagnostics.Process.Start(ChromeInstallato, SitoWeb1.Text)
            Else
                System.Diagnostics.Process.Start(SitoWeb1.Text)
            End If
        Catch ex
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    Private Sub VisitaWeb2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisitaWeb2.Click
        Dim ex As Exception

        If SitoWeb2.Text = "" Then Exit Sub

        Try
            If ChromeInstallato() <> "" Then
                System.Diagnostics.Process.Start(ChromeInstallato, SitoWeb2.Text)
            Else
                System.Diagnostics.Process.Start(SitoWeb2.Text)
            End If
        Catch ex
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' On Error Resume Next silently swallows any failure to start the mail client. The mailto: URI
    ''' lets the shell open the default mail program addressed to Email1.
    ''' </summary>
    Private Sub InviaEmail1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InviaEmail1.Click
        On Error Resume Next

        If Email1.Text = "" Then Exit Sub

        System.Diagnostics.Process.Start("mailto:" & Email1.Text)
        On Error GoTo 0
    End Sub

    Private Sub InviaEmail2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InviaEmail2.Click
        On Error Resume Next

        If Email2.Text = "" Then Exit Sub

        System.Diagnostics.Process.Start("mailto:" & Email2.Text)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Checks run in order (sex, surname, name, birthplace, birth date), and the first missing
    ''' value stops the method. Every check except sex also moves focus to the offending field.
    ''' </summary>
    Private Sub CalcolaCF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalcolaCF.Click
        Dim CF As CodiceFiscale
        Dim Sesso As String
        Dim CodiceFiscale As String
        Dim CodiceCatastale As String

        If Not Maschio.Checked And Not Femmina.Checked Then
            MsgBox("Attenzione il sesso deve essere valorizzato!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Cognome.Text = "" Then
            MsgBox("Attenzione il campo cognome deve essere valorizzato!", MsgBoxStyle.Information)
            Cognome.Focus()
            Exit Sub
        End If

        If Nome.Text = "" Then
            MsgBox("Attenzione il campo nome deve essere valorizzato!", MsgBoxStyle.Information)
            Nome.Focus()
            Exit Sub
        End If

        If LuogoNascita.Text = "" Then
            MsgBox("Attenzione il campo luogo di nascita deve essere valorizzato!", MsgBoxStyle.Information)
            LuogoNascita.Focus()
            Exit Sub
        End If

        If Not IsDateCris(DataNascita.Text) Then
            MsgBox("Attenzione il campo data di nascita deve essere valorizzato correttamente!", MsgBoxStyle.Information)
            DataNascita.Focus()
            Exit Sub
        End If

        If Maschio.Checked Then
            Sesso = "M"
        ElseIf Femmina.Checked Then
            Sesso = "F"
        Else
            Sesso = "non indicato"
        End If

        ' The birthplace name must exactly match a Comune row. An empty result means no match, and
        ' the code cannot be computed.
        CodiceCatastale = TrovaCodiceCatastale(LuogoNascita.Text)
        If CodiceCatastale = "" Then
            MsgBox("Attenzione comune di nascita non trovato!", MsgBoxStyle.Information)
            LuogoNascita.Focus()
            Exit Sub
        End If

        ' The constructor and calcolaCF take the same data, but calcolaCF expects sex before the
        ' cadastral code, so the argument order must be kept when editing.
        CF = New CodiceFiscale(Cognome.Text, Nome.Text, DateValue(DataNascita.Text), CodiceCatastale, Sesso)
        CodiceFiscale = CF.calcolaCF(Cognome.Text, Nome.Text, DateValue(DataNascita.Text), Sesso, CodiceCatastale)

        ' The local String named CodiceFiscale hides the text box of the same name, so Me. is
        ' required to reach the control.
        Me.CodiceFiscale.Text = CodiceFiscale
        ' The computed code is re-run through ControllaCF, so the colour follows the same rule as
        ' manual entry.
        If Not ControllaCF(Me.CodiceFiscale.Text) Then
            Me.CodiceFiscale.BackColor = Color.Red
        Else
            Me.CodiceFiscale.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Returns the CodiceCatastale of the first row whose Comune equals ComuneTmp exactly, or an
    ''' empty string when no row matches.
    ''' </summary>
    Public Function TrovaCodiceCatastale(ByVal ComuneTMP As String) As String
        Dim Comando As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim CodiceCatastaleTrovato As String

        'Facciamo la connessione 
        CodiceCatastaleTrovato = ""
        ' Setting ConnectionString or calling Open on a connection that is already open throws,
        ' which is why every lookup closes the shared connection before returning.
        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = ("select CodiceCatastale from Comuni where Comune = ? ")
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBCOMUNI
        ' OleDb binds parameters by position to the ? placeholders, so the "@Comune" name is only
        ' a label.
        Comando.Parameters.AddWithValue("@Comune", ComuneTMP)

        rs = Comando.ExecuteReader
        If rs.HasRows Then
            rs.Read()
            CodiceCatastaleTrovato = rs("CodiceCatastale")
        End If
        rs.Close()
        ConnessioneDBCOMUNI.Close()
        TrovaCodiceCatastale = CodiceCatastaleTrovato
    End Function

    ''' <summary>
    ''' Destination chain: code, company name, address, postal code, municipality, province,
    ''' country, phone.
    ''' </summary>
    Private Sub CodiceDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                RagioneSocialeDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub RagioneSocialeDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RagioneSocialeDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                IndirizzoDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub IndirizzoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IndirizzoDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                CapDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub CapDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CapDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ComuneDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub ComuneDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComuneDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ProvinciaDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub ProvinciaDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ProvinciaDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                StatoDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub StatoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StatoDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                TelefonoDestinazione.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    Private Sub TelefonoDestinazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TelefonoDestinazione.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                ' Enter on the last destination field calls the insert-destination click handler
                ' directly, as if its button had been pressed.
                InserisciDestinazione_Click("", AcceptButton)
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the result controls from the postal code in Cap. The count is read first so the code
    ''' can choose between the list (several municipalities), the single-result fields (exactly one)
    ''' or closing the panel (none). Try/Finally closes the reader and the connection even if a
    ''' query fails.
    ''' </summary>
    Public Sub TrovaComuniDaCap()
        Dim sqlcmd As New OleDbCommand
        Dim rs As OleDbDataReader = Nothing
        Dim Numero As Integer


        ComuniTrovati.Items.Clear()
        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()
        Try

        g_Comando = ("Select count(*) FROM Comuni where Cap = ? ")
        sqlcmd.CommandText = g_Comando
        sqlcmd.Connection = ConnessioneDBCOMUNI
        sqlcmd.Parameters.AddWithValue("@Cap", Cap.Text)

        Numero = sqlcmd.ExecuteScalar

        ' The same command object is reused, so the @Cap parameter added above still binds to the
        ' ? of this second query.
        g_Comando = ("Select * FROM Comuni where Cap = ? order by comune ")
        sqlcmd.CommandText = g_Comando
        sqlcmd.Connection = ConnessioneDBCOMUNI
        rs = sqlcmd.ExecuteReader

        If Not (Numero = 0) Then
            If Numero > 1 Then
                ' CapTrovato and ProvinciaTrovata are overwritten on each row, so they end up
                ' holding the last row's values. With a postal code shared by three
                ' municipalities, the list shows three names sorted by comune, and the province
                ' shown is the one from the last row.
                While rs.Read()
                    ComuniTrovati.Items.Add(rs("Comune"))
                    CapTrovato.Text = rs("Cap")
                    ProvinciaTrovata.Text = rs("Provincia").ToString
                    ComuneTrovato.Visible = False
                    ProvinciaTrovata.Visible = True
                    CapTrovato.Visible = True
                    ComuniTrovati.Visible = True
                    ComuniTrovati.Focus()
                End While
            Else
                ' With exactly one match, a single Read positions on that row, and the name goes
                ' into ComuneTrovato instead of the list.
                rs.Read()
                CapTrovato.Text = rs("Cap")
                ComuneTrovato.Text = rs("Comune")
                ProvinciaTrovata.Text = rs("Provincia").ToString
                ComuneTrovato.Visible = True
                ProvinciaTrovata.Visible = True
                CapTrovato.Visible = True
                ComuniTrovati.Visible = False
            End If
        Else
            ChiudiCampiRiceraComuni()
        End If
        Finally
            If rs IsNot Nothing Then rs.Close()
            ConnessioneDBCOMUNI.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same count-then-read pattern as TrovaComuniDaCap, filtered on Provincia.Text, but without a
    ''' Try/Finally.
    ''' </summary>
    Public Sub TrovaComuniDaProvincia()
        Dim sqlcmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim Numero As Integer

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()

        g_Comando = ("Select count(*) FROM Comuni where Provincia = ? ")
        sqlcmd.CommandText = g_Comando
        sqlcmd.Connection = ConnessioneDBCOMUNI
        sqlcmd.Parameters.AddWithValue("@Provincia", Provincia.Text)
        Numero = sqlcmd.ExecuteScalar

        g_Comando = ("Select * FROM Comuni where Provincia = ? order by Comune ")
        sqlcmd.CommandText = g_Comando
        sqlcmd.Connection = ConnessioneDBCOMUNI
        rs = sqlcmd.ExecuteReader

        If Not (Numero = 0) Then
            If Numero > 1 Then
                ' CapTrovato is emptied because the listed municipalities can have different
                ' postal codes. A later pick from the list therefore leaves Cap empty, and the
                ' list handlers then call TrovaCapDaComune.
                CapTrovato.Text = ""
                While rs.Read()
                    ComuniTrovati.Items.Add(rs("Comune"))
                    ProvinciaTrovata.Text = rs("Provincia")

                    ComuneTrovato.Visible = False
                    ProvinciaTrovata.Visible = True
                    ComuniTrovati.Visible = True
                    ComuniTrovati.Focus()
                End While
            Else
                rs.Read()
                ComuneTrovato.Text = rs("Comune")
                ProvinciaTrovata.Text = rs("Provincia")
                ComuneTrovato.Visible = True
                ProvinciaTrovata.Visible = True
                CapTrovato.Visible = True
                ComuniTrovati.Visible = False
            End If
        Else
            ChiudiCampiRiceraComuni()
        End If
        rs.Close()
        ConnessioneDBCOMUNI.Close()
    End Sub

    ''' <summary>
    ''' Writes the first postal code found for Comune.Text straight into Cap. If no row matches, Cap
    ''' keeps its current text.
    ''' </summary>
    Public Sub TrovaCapDaComune()
        Dim sqlcmd As New OleDbCommand
        Dim rs As OleDbDataReader

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()
        g_Comando = ("Select Cap FROM Comuni where Comune = ? ")

        sqlcmd.CommandText = g_Comando
        sqlcmd.Connection = ConnessioneDBCOMUNI
        sqlcmd.Parameters.AddWithValue("@Comune", Comune.Text)
        rs = sqlcmd.ExecuteReader

        If rs.HasRows Then
            rs.Read()
            Cap.Text = rs("Cap").ToString
        End If
        rs.Close()
        ConnessioneDBCOMUNI.Close()
    End Sub

    ''' <summary>
    ''' Searches by postal code on every key release, but only while Comune is still empty. Once a
    ''' municipality has been chosen, editing Cap no longer re-queries.
    ''' </summary>
    Private Sub Cap_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cap.KeyUp
        If Comune.Text = "" Then
            TrovaComuniDaCap()
        End If
    End Sub

    ''' <summary>
    ''' Enter accepts only a single-result match (ComuneTrovato visible); otherwise focus moves on
    ''' to Comune. The copied values follow the case of Indirizzo: "VIA ROMA 1", or an empty
    ''' address, makes them uppercase, while "Via Roma 1" copies them as stored.
    ''' </summary>
    Private Sub Cap_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Cap.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                If ComuneTrovato.Visible Then
                    If Indirizzo.Text = UCase(Indirizzo.Text) Then
                        Cap.Text = UCase(CapTrovato.Text)
                        Comune.Text = UCase(ComuneTrovato.Text)
                        Provincia.Text = UCase(ProvinciaTrovata.Text)
                    Else
                        Cap.Text = CapTrovato.Text
                        Comune.Text = ComuneTrovato.Text
                        Provincia.Text = ProvinciaTrovata.Text
                    End If
                    ChiudiCampiRiceraComuni()
                    Stato.Focus()
                Else
                    Comune.Focus()
                End If
            ' Escape hides the result panel. Only Enter is marked as handled, so Escape still
            ' reaches the text box.
            Case Keys.Escape
                ChiudiCampiRiceraComuni()
                Comune.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Hides the result panel when focus leaves Cap, but only if a lookup made it visible.
    ''' </summary>
    Private Sub Cap_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cap.LostFocus
        If CapTrovato.Visible Then
            ChiudiCampiRiceraComuni()
        End If
    End Sub

    ''' <summary>
    ''' Hides and empties the result controls. The list's Items are not cleared here; each lookup
    ''' clears them before filling.
    ''' </summary>
    Public Sub ChiudiCampiRiceraComuni()
        ComuneTrovato.Visible = False
        ProvinciaTrovata.Visible = False
        CapTrovato.Visible = False
        ComuniTrovati.Visible = False

        ComuneTrovato.Text = ""
        ProvinciaTrovata.Text = ""
        CapTrovato.Text = ""
        ComuniTrovati.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the chosen name together with CapTrovato and ProvinciaTrovata. Unlike Enter, no case
    ''' adjustment is applied. Comune must be set before TrovaCapDaComune because that lookup reads
    ''' Comune.Text, and the panel is closed last because closing clears CapTrovato.
    ''' </summary>
    Private Sub ComuniTrovati_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComuniTrovati.DoubleClick
        If ComuniTrovati.SelectedItems.Count > 0 Then
            Cap.Text = CapTrovato.Text
            Comune.Text = ComuniTrovati.SelectedItem.ToString
            Provincia.Text = ProvinciaTrovata.Text
            If Cap.Text = "" Then
                TrovaCapDaComune()
            End If
            ChiudiCampiRiceraComuni()
            Stato.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same acceptance as the double-click, plus the Indirizzo case rule used in Cap_KeyPress.
    ''' Enter with nothing selected simply closes the list and returns to Comune.
    ''' </summary>
    Private Sub ComuniTrovati_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComuniTrovati.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                If ComuniTrovati.SelectedItems.Count > 0 Then
                    If Indirizzo.Text = UCase(Indirizzo.Text) Then
                        Cap.Text = UCase(CapTrovato.Text)
                        Comune.Text = UCase(ComuniTrovati.SelectedItem.ToString)
                        Provincia.Text = UCase(ProvinciaTrovata.Text)
                    Else
                        Cap.Text = CapTrovato.Text
                        Comune.Text = ComuniTrovati.SelectedItem.ToString
                        Provincia.Text = ProvinciaTrovata.Text
                    End If
                    If Cap.Text = "" Then
                        TrovaCapDaComune()
                    End If
                    ChiudiCampiRiceraComuni()
                    Stato.Focus()
                Else
                    ChiudiCampiRiceraComuni()
                    Comune.Focus()
                End If
            Case Keys.Escape
                ChiudiCampiRiceraComuni()
                Comune.Focus()
        End Select
        If Convert.ToInt32(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Searches by province only while both Comune and Cap are empty, so it never overrides a
    ''' lookup driven by those fields.
    ''' </summary>
    Private Sub Provincia_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Provincia.KeyUp
        If Comune.Text = "" And Cap.Text = "" Then
            TrovaComuniDaProvincia()
        End If
    End Sub

    ''' <summary>
    ''' Looks for an exact name match and shows the first matching row as a single result with its
    ''' postal code and province. When no row matches, the panel is closed.
    ''' </summary>
    Public Sub TrovaComuneDaComune()
        Dim sqlcmd As New OleDbCommand
        Dim rs As OleDbDataReader

        ComuniTrovati.Items.Clear()

        ConnessioneDBCOMUNI.ConnectionString = g_StringaConnessioneDBCOMUNI
        ConnessioneDBCOMUNI.Open()
        g_Comando = ("Select * FROM Comuni where Comune = ? ")
        sqlcmd.CommandText = g_Comando
        sqlcmd.Connection = ConnessioneDBCOMUNI
        sqlcmd.Parameters.AddWithValue("@Comune", Comune.Text)
        rs = sqlcmd.ExecuteReader

        If rs.HasRows Then
            rs.Read()
            CapTrovato.Text = rs("Cap").ToString
            ComuneTrovato.Text = rs("Comune")
            ProvinciaTrovata.Text = rs("Provincia").ToString
            ComuneTrovato.Visible = True
            ProvinciaTrovata.Visible = True
            CapTrovato.Visible = True
            ComuniTrovati.Visible = False
        Else
            ChiudiCampiRiceraComuni()
        End If
        rs.Close()
        ConnessioneDBCOMUNI.Close()
    End Sub

    ''' <summary>
    ''' Searches by name only while Provincia and Cap are both empty.
    ''' </summary>
    Private Sub Comune_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Comune.KeyUp
        If Provincia.Text = "" And Cap.Text = "" Then
            TrovaComuneDaComune()
        End If
    End Sub

End Class
