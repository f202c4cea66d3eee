' Activates or removes a reseller licence from a small form. On load, the form enables either the
' code-entry group or the remove button, depending on g_Attivato. The code box accepts only
' digits, and the activate button is enabled only while the ten-digit check digit matches.
' Activation calls VerificaLicenzaSoftwareRivenditore and then reads the global licence state. On
' success it writes the returned VAT number into the configurations and ends the program. Removal
' blanks the licence columns of the configuration row with Indice = 1 and ends the program as
' well.
Imports System.Data.OleDb

Public Class F_LicenzaVersioneRivenditori

#Region "Dichiarazioni"

#End Region

#Region "Form load"

    Private Sub F_LicenzaVersioneRivenditori_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        ' Only one of the two actions is available at a time: an active licence can only be
        ' removed, and an inactive one can only be entered.
        If g_Attivato Then
            'Bottoni
            GroupBox1.Enabled = False
            DisattivaLicenza.Enabled = True
        Else
            'Bottoni
            DisattivaLicenza.Enabled = False
            GroupBox1.Enabled = True
        End If
    End Sub

#End Region

#Region "LabelCopriCodice"

    Private Sub CodicePerAttivazione_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodicePerAttivazione.GotFocus
        LabelCopriCodice.Visible = False
    End Sub

    ''' <summary>
    ''' Programmatic changes made while the box lacks focus re-evaluate the placeholder label; while
    ''' the user is typing, the label stays hidden.
    ''' </summary>
    Private Sub CodicePerAttivazione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodicePerAttivazione.TextChanged
        If Not CodicePerAttivazione.Focused Then
            If Trim(CodicePerAttivazione.Text) = "" Then
                LabelCopriCodice.Visible = True
            Else
                LabelCopriCodice.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The label sits over the empty code box, so a click on it must hide it and pass focus to the
    ''' box underneath.
    ''' </summary>
    Private Sub LabelCopriCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCopriCodice.Click
        LabelCopriCodice.Visible = False
        CodicePerAttivazione.Focus()
    End Sub

    Private Sub CodicePerAttivazione_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodicePerAttivazione.LostFocus
        If Trim(CodicePerAttivazione.Text) = "" Then
            LabelCopriCodice.Visible = True
        Else
            LabelCopriCodice.Visible = False

        End If
    End Sub

#End Region

#Region "Pulsanti"

    Private Sub AttivaLicenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttivaLicenza.Click
        Cursor = System.Windows.Forms.Cursors.WaitCursor 'Imposta la clessidra (attesa)

        '---------------------------------------------------------------------------------------
        'Dichiarazioni Locali
        Dim UtenteAggiornatoNonRiuscito As Boolean
        '---------------------------------------------------------------------------------------

        Call VerificaLicenzaSoftwareRivenditore(Trim(CodicePerAttivazione.Text))

        ' For a cloud archive that is not a local SQL one, the licence's VAT number must equal the
        ' configured one; otherwise activation is refused and g_Attivato is reset.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            If Not g_PartitaIvaUtenteSoftwareRivenditore = g_PartitaIvaInseritaInConfigurazioni Then
                MsgBox("Attenzione, licenza non corrispondente alla partita inserita nelle configurazioni, impossibile attivare la licenza!", MsgBoxStyle.Exclamation)
                g_Attivato = False
                Cursor = System.Windows.Forms.Cursors.Default 'Ripristina cursore standard
                Exit Sub
            End If
        End If

        If g_Attivato Then
            ' An empty configured VAT number or the "P.Iva..." text is not treated as a real
            ' value, so no update warning is shown for it.
            If g_PartitaIvaInseritaInConfigurazioni <> "" And g_PartitaIvaInseritaInConfigurazioni <> "P.Iva..." Then
                If ControllaPIVA(g_PartitaIvaInseritaInConfigurazioni) Then
                    If g_PartitaIvaInseritaInConfigurazioni <> g_PartitaIvaUtenteSoftwareRivenditore Then
                        MsgBox("ATTENZIONE! La partita iva aziendale inserita nelle configurazioni è stata aggiornata!" & vbNewLine & "Nuova partita iva: " & g_PartitaIvaUtenteSoftwareRivenditore, MsgBoxStyle.Exclamation)
                    End If

                End If
            End If
        End If

        If g_Attivato Then
            ' The VAT number returned with the licence overwrites the configured one, which is why
            ' the warning above is shown first.
            Call ScriviPivaInConfigurazioni(True, g_PartitaIvaUtenteSoftwareRivenditore)

            UtenteAggiornatoNonRiuscito = False
            If UtenteAggiornatoNonRiuscito = True Then
                Call SalvaDatiLicenzaInDB(Trim(CodicePerAttivazione.Text), g_ScadenzaLicenzaSoftwareRivenditore, g_VersioneWinvoice)
            End If

            UtenteAggiornatoNonRiuscito = False
            If UtenteAggiornatoNonRiuscito = True Then
                Call SalvaDatiLicenzaInDB(Trim(CodicePerAttivazione.Text), g_ScadenzaLicenzaSoftwareRivenditore, g_VersioneXBill)
            End If

            Cursor = System.Windows.Forms.Cursors.Default 'Ripristina cursore standard
            MsgBox("Inserimento avvenuto con successo!" & vbNewLine & "Sollerix verrà chiuso automaticamente!", MsgBoxStyle.Information)
            ' The End statement after closing terminates the whole application, so the new licence
            ' state takes effect only on the next start.
            Me.Close()
            End
        End If

        Cursor = System.Windows.Forms.Cursors.Default 'Ripristina cursore standard

        ' When the verification left a status text, it is shown with its deactivation message;
        ' otherwise a generic invalid-licence message is shown.
        If Not g_StatoLicenzaSoftwareRivenditore = "" Then
            MsgBox("Stato licenza: " & g_StatoLicenzaSoftwareRivenditore & vbNewLine & g_MessaggioDisattivazioneSoftwareRivenditore, MsgBoxStyle.Critical)
        Else
            MsgBox("Licenza non valida!", MsgBoxStyle.Critical)
        End If
    End Sub
    ''' <summary>
    ''' Reads the VAT number from configuration row 1, computes a control code from the activation
    ''' code, expiry and VAT, and writes all four licence values back to the same row.
    ''' </summary>
    Public Sub SalvaDatiLicenzaInDB(ByVal CodiceAttivazioneTMP As String, ByVal DataScadenzaTMP As String, ByVal VersioneTMP As String)
        Dim Command As New OleDbCommand
        Dim CodiceControllo As String
        Dim pIVA As String = ""

        Dim Comando As String = "Select PIva FROM TabellaConfigurazioni where Indice = 1 "
        Command.CommandText = Comando
        Command.Connection = ConnessioneDB

        Dim DR As OleDbDataReader = Command.ExecuteReader
        If DR.HasRows Then
            DR.Read()
            pIVA = DR.Item("PIva")
        End If
        DR.Close()

        CodiceControllo = CalcolaCodiceControllo(CodiceAttivazioneTMP, DataScadenzaTMP, pIVA)

        ' Nothing is written unless both the stored VAT number and the computed control code are
        ' non-empty.
        If Not pIVA = "" And Not CodiceControllo = "" Then
            Comando = "UPDATE TabellaConfigurazioni SET "
            Comando &= "Licenza = ?, "
            Comando &= "CodiceRimozionePubblicita = ?, "
            Comando &= "DataScadenzaCodiceDiRimozionePubblicita = ?, "
            Comando &= "CodiceControllo = ? "
            Comando &= "Where Indice = 1 "
            Command.CommandText = Comando
            ' OleDb parameters are positional, so these four AddWithValue calls must stay in the
            ' same order as the ? markers in the UPDATE text.
            Command.Parameters.AddWithValue("?", ConvertiInStringa(VersioneTMP))
            Command.Parameters.AddWithValue("?", ConvertiInStringa(CodiceAttivazioneTMP))
            Command.Parameters.AddWithValue("?", DateValue(DataScadenzaTMP))
            Command.Parameters.AddWithValue("?", ConvertiInStringa(CodiceControllo))
            Command.Connection = ConnessioneDB
            Command.ExecuteNonQuery()
            Command.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Valid only for exactly ten characters after trimming. The first nine digits are summed, and
    ''' the tenth must equal that sum mod 10. Example: for 1234567895, 1+2+…+9 = 45 and 45 mod 10 =
    ''' 5, which matches the last digit, so the result is True.
    ''' </summary>
    Public Function CheckDigitCorretto() As Boolean
        Dim I As Integer, Totale As Integer
        CheckDigitCorretto = False
        If Not Len(Trim(CodicePerAttivazione.Text)) = 10 Then
            Exit Function
        End If

        ' Val of a non-digit character yields 0, so such a character adds nothing to the total.
        For I = 1 To CodicePerAttivazione.Text.Length - 1
            Totale += Val(Mid(CodicePerAttivazione.Text, I, 1))
        Next
        If Not Val(Mid(CodicePerAttivazione.Text, 10, 1)) = Totale Mod 10 Then
            Exit Function
        End If
        CheckDigitCorretto = True
    End Function

    ''' <summary>
    ''' Re-checked on every key release, so the activate button follows the current content of the
    ''' box.
    ''' </summary>
    Private Sub CodicePerAttivazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodicePerAttivazione.KeyUp
        If CheckDigitCorretto() Then
            AttivaLicenza.Enabled = True
        Else
            AttivaLicenza.Enabled = False
        End If
    End Sub

    Private Sub CodicePerAttivazione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodicePerAttivazione.KeyPress
        Dim Key As Short = Asc(e.KeyChar)

        ' Codes 8 (backspace) and 24 pass through unchanged; digits 48–57 are kept; every other
        ' character is replaced by code 0.
        Select Case Key
            Case 8, 24
            Case Else
                If Key >= 48 And Key <= 57 Then
                Else
                    Key = 0
                End If
        End Select
        e.KeyChar = Chr(Key)
    End Sub

    Private Sub DisattivaLicenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisattivaLicenza.Click

        '-----------------------------------------------------------------------------------------------------------------------------
        'Dichiarazioni Locali
        Dim Command As New OleDbCommand
        '-----------------------------------------------------------------------------------------------------------------------------

        If MsgBox("Rimuovere la licenza d'uso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then
            Exit Sub
        End If

        ' The flag is cleared before the database update, so the in-memory state is already
        ' inactive if the UPDATE fails.
        g_Attivato = False
        'Disattivazione
        g_Comando = "UPDATE TabellaConfigurazioni SET "
        ' The Licenza column is left untouched; only the control code, the code and its expiry
        ' date are blanked.
        g_Comando &= "CodiceControllo = '', CodiceRimozionePubblicita = '', DataScadenzaCodiceDiRimozionePubblicita = null Where Indice = 1"
        Command.CommandText = g_Comando
        Command.Connection = ConnessioneDB
        Command.ExecuteNonQuery()
        Command.Dispose()
        MsgBox("Rimozione licenza avvenuto con successo!" & vbNewLine & "Sollerix verrà chiuso automaticamente!", MsgBoxStyle.Information)
        ' The shared connection is closed because the program terminates right after the form
        ' closes.
        ConnessioneDB.Close()

        Me.Close()
        End
    End Sub

#End Region

End Class
