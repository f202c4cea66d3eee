' Drives the customer section of the document form. Placeholder labels sit over the surname and
' name boxes while they are empty. The header fields are rearranged for the chosen customer type,
' and a VAT number can fill the header from a web lookup. Tax codes in the simplified-invoice box
' are colour-checked as they are typed. A few menu actions edit the line grid Righe: a percentage
' discount on unit prices, a fixed-amount discount line, and an export to the counter sale. Many
' handlers set the shared Modificato flag, and every grid edit ends with CalcolaTotali so the
' document totals follow the changed lines.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports Microsoft
Imports ActiveReports

Imports System.Drawing.Printing
Imports System.Drawing
Imports com.google.zxing
Imports System.Web

Partial Public Class F_Documenti
    Inherits System.Windows.Forms.Form

    '###############################################################################################################################################################################

    Private Sub Cognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.TextChanged

        ' TextChanged also fires when code fills the box, as the web lookup does further down, so
        ' a programmatic load marks the document modified too.
        Modificato = True 'Segnalo che il documento e' stato modificato

        ' The placeholder label appears only when the box is empty and not focused, so it never
        ' covers text the user is typing.
        If Cognome.Text = "" And Not Cognome.Focused Then
            LabelCognome.Visible = True
        Else
            LabelCognome.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' The label lies over the Nome box (175,56 against 174,53), so a click on the placeholder
    ''' lands on the label; hiding it and focusing the box lets the user type at once.
    ''' </summary>
    Private Sub LabelNome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelNome.Click

        LabelNome.Visible = False

        Nome.Focus()

    End Sub

    Private Sub Nome_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.GotFocus

        ' Focus can also arrive by Tab or from code, not only through the label click, so the
        ' placeholder is hidden here as well.
        LabelNome.Visible = False 'Le volte che la scritta e' rimasta visualizzata dopo il Focus non ho capito perche'...

        ' With an empty box there is nothing to select; otherwise the whole text is selected so
        ' typing replaces it.
        If Nome.Text = "" Then Exit Sub

        Nome.SelectAll()

    End Sub

    Private Sub Nome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Nome.KeyPress
        ' Code 13 is the Enter key, which moves focus on to the address box instead of staying in
        ' Nome.
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then

            Indirizzo.Focus()

        End If

        ' Only Enter is marked handled, so the carriage return is not passed on to the box while
        ' every other key is.
        e.Handled = AscW(e.KeyChar) = 13

    End Sub

    Private Sub Nome_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nome.LostFocus

        ' When the user leaves the box empty, the placeholder comes back.
        If Nome.Text = "" Then
            LabelNome.Visible = True
        Else
            LabelNome.Visible = False
        End If

        'Se inserisco Nome e Cognome chiedo se confermare il cliente
        If Trim(Cognome.Text) <> "" And Trim(Nome.Text) <> "" And Val(IndiceAnagrafica.Text()) = 0 Then

            ' The lookup runs only when both surname and name have non-blank text and no record is
            ' loaded yet (Val of an empty IndiceAnagrafica is 0). The trimmed parts are joined by
            ' one space, so " ABC " and "DEF" become "ABC DEF".
            ControllaEsistenzaAnagrafica(Trim(Cognome.Text) & " " & Trim(Nome.Text), CodiceAnagrafica.Text)

        End If

    End Sub

    Private Sub Nome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.TextChanged

        Modificato = True 'Segnalo che il documento e' stato modificato

        If Nome.Text = "" And Not Nome.Focused Then
            LabelNome.Visible = True
        Else
            LabelNome.Visible = False
        End If

    End Sub

    '###############################################################################################################################################################################

    Public Sub AggiornaSituazioneTipologiaCliente() 'Gestione Anagrafica - Intestatario/Richiedente - Tipologia cliente (Azienda privata - Pubblica amministrazione - Utente privato)

        ' Cognome reuses the company-name position (3,53), so for a private user the surname box
        ' takes the place of RagioneSociale. Controls that do not apply to a type are moved to
        ' PosizioneNascosta rather than having Visible changed.
        Dim PosizioneRagioneSociale As New System.Drawing.Point(3, 53)
        Dim PosizioneLabelRagioneSociale As New System.Drawing.Point(4, 56)
        Dim PosizioneLabelCognome As New System.Drawing.Point(4, 56)
        Dim PosizioneNome As New System.Drawing.Point(174, 53)
        Dim PosizioneLabelNome As New System.Drawing.Point(175, 56)

        ' The three blocks are independent Ifs, and each reads only the current Checked states.
        ' Every CheckedChanged of the three controls runs this method, and running it again for
        ' the same state gives the same layout.
        If AziendaPrivata.Checked Then 'Aziende private

            ' The bold font marks the selected customer type; the other two are reset to regular.
            AziendaPrivata.Font = New Font("Arial", 9, FontStyle.Bold)
            UtentePrivato.Font = New Font("Arial", 9, FontStyle.Regular)
            PubblicaAmministrazione.Font = New Font("Arial", 9, FontStyle.Regular)

            LabelRagioneSociale.Location = PosizioneLabelRagioneSociale
            RagioneSociale.Location = PosizioneRagioneSociale
            LabelCognome.Location = PosizioneNascosta
            Cognome.Location = PosizioneNascosta
            LabelNome.Location = PosizioneNascosta
            Nome.Location = PosizioneNascosta

            ' Company layout on one row: VAT box at x=3, the web-update button at 116, tax code
            ' from 142 with width 151 (ending at 293), office code at 294. Each label is 3 pixels
            ' narrower than its box so it fits inside it.
            CodiceFiscale.Location = New System.Drawing.Point(142, 121)
            LabelCodiceFiscale.Location = New System.Drawing.Point(143, 123)
            CodiceFiscale.Width = 151
            LabelCodiceFiscale.Width = CodiceFiscale.Width - 3
            LabelPartitaIva.Location = New System.Drawing.Point(4, 123)
            PartitaIva.Location = New System.Drawing.Point(3, 121)
            AggiornaAnagraficaWebService.Location = New System.Drawing.Point(116, 120)
            LabelCodiceUfficio.Location = New System.Drawing.Point(295, 123)
            CodiceUfficio.Location = New System.Drawing.Point(294, 121)

            ' White marks the tax code as editable here; the private-user layout gives it the
            ' company-name background instead.
            CodiceFiscale.BackColor = System.Drawing.Color.White 'Lo inizializzo come Bianco
            LabelCodiceFiscale.BackColor = System.Drawing.Color.White

            ' The office code accepts 7 characters for private companies and 6 for public
            ' administration; the private-user block sets 7 again.
            CodiceUfficio.MaxLength = 7

            ' Only the visible name fields stay in the tab order, so Tab does not stop on boxes
            ' that have been moved away.
            Nome.TabStop = False
            Cognome.TabStop = False
            RagioneSociale.TabStop = True

            ' The focus target is the same in all three types when the simplified-invoice group is
            ' shown: the VAT or tax-code box, picked by PredefinitoPartitaIva. Otherwise focus
            ' goes to the main name field of the type.
            If GroupBoxIntestatarioFatturaSemplificata.Visible Then

                If PredefinitoPartitaIva.Checked Then

                    PartitaIvaFatturaSemplificata.Focus()
                    ' Setting SelectionStart to the text length puts the caret after the last
                    ' character; on an empty box it is 0.
                    PartitaIvaFatturaSemplificata.SelectionStart = Len(PartitaIvaFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

                Else

                    CodiceFiscaleFatturaSemplificata.Focus()
                    CodiceFiscaleFatturaSemplificata.SelectionStart = Len(CodiceFiscaleFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

                End If

            Else

                RagioneSociale.Focus()

            End If

        End If

        ' Public administration has no VAT box and no web button. The tax code starts at x=3 with
        ' width 290, so it ends at 293, just before the office code at 294.
        If PubblicaAmministrazione.Checked Then 'Pubblica amministrazione

            AziendaPrivata.Font = New Font("Arial", 9, FontStyle.Regular)
            UtentePrivato.Font = New Font("Arial", 9, FontStyle.Regular)
            PubblicaAmministrazione.Font = New Font("Arial", 9, FontStyle.Bold)

            LabelRagioneSociale.Location = PosizioneLabelRagioneSociale
            RagioneSociale.Location = PosizioneRagioneSociale
            LabelCognome.Location = PosizioneNascosta
            Cognome.Location = PosizioneNascosta
            LabelNome.Location = PosizioneNascosta
            Nome.Location = PosizioneNascosta

            CodiceFiscale.Location = New System.Drawing.Point(3, 121)
            LabelCodiceFiscale.Location = New System.Drawing.Point(4, 123)
            CodiceFiscale.Width = 290
            LabelCodiceFiscale.Width = CodiceFiscale.Width - 3
            LabelPartitaIva.Location = PosizioneNascosta
            PartitaIva.Location = PosizioneNascosta
            AggiornaAnagraficaWebService.Location = PosizioneNascosta
            LabelCodiceUfficio.Location = New System.Drawing.Point(295, 123)
            CodiceUfficio.Location = New System.Drawing.Point(294, 121)

            CodiceFiscale.BackColor = System.Drawing.Color.White 'Lo inizializzo come Bianco
            LabelCodiceFiscale.BackColor = System.Drawing.Color.White

            CodiceUfficio.MaxLength = 6

            Nome.TabStop = False
            Cognome.TabStop = False
            RagioneSociale.TabStop = True

            If GroupBoxIntestatarioFatturaSemplificata.Visible Then

                If PredefinitoPartitaIva.Checked Then

                    PartitaIvaFatturaSemplificata.Focus()
                    PartitaIvaFatturaSemplificata.SelectionStart = Len(PartitaIvaFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

                Else

                    CodiceFiscaleFatturaSemplificata.Focus()
                    CodiceFiscaleFatturaSemplificata.SelectionStart = Len(CodiceFiscaleFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

                End If

            Else

                RagioneSociale.Focus()

            End If

        End If

        ' Private user: the company name is moved away, the surname takes its spot and the name
        ' sits at (174,53). The tax code spans 375 pixels because the office code is also moved
        ' away.
        If UtentePrivato.Checked Then 'Utenti privati

            AziendaPrivata.Font = New Font("Arial", 9, FontStyle.Regular)
            UtentePrivato.Font = New Font("Arial", 9, FontStyle.Bold)
            PubblicaAmministrazione.Font = New Font("Arial", 9, FontStyle.Regular)

            LabelRagioneSociale.Location = PosizioneNascosta
            RagioneSociale.Location = PosizioneNascosta
            LabelCognome.Location = PosizioneLabelCognome
            Cognome.Location = PosizioneRagioneSociale
            LabelNome.Location = PosizioneLabelNome
            Nome.Location = PosizioneNome

            Nome.TabStop = True
            Cognome.TabStop = True
            RagioneSociale.TabStop = False

            CodiceFiscale.Location = New System.Drawing.Point(3, 121)
            LabelCodiceFiscale.Location = New System.Drawing.Point(4, 123)
            CodiceFiscale.Width = 375
            LabelCodiceFiscale.Width = CodiceFiscale.Width - 4
            LabelPartitaIva.Location = PosizioneNascosta
            PartitaIva.Location = PosizioneNascosta
            AggiornaAnagraficaWebService.Location = PosizioneNascosta
            LabelCodiceUfficio.Location = PosizioneNascosta
            CodiceUfficio.Location = PosizioneNascosta

            CodiceUfficio.MaxLength = 7

            ' The tax code copies the background of RagioneSociale, now moved away, so it looks
            ' disabled rather than white.
            CodiceFiscale.BackColor = RagioneSociale.BackColor 'LO inizializzo con il colore dello sfondo ad indicare che e' disabilitato
            LabelCodiceFiscale.BackColor = RagioneSociale.BackColor

            If GroupBoxIntestatarioFatturaSemplificata.Visible Then

                If PredefinitoPartitaIva.Checked Then

                    PartitaIvaFatturaSemplificata.Focus()
                    PartitaIvaFatturaSemplificata.SelectionStart = Len(PartitaIvaFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

                Else

                    CodiceFiscaleFatturaSemplificata.Focus()
                    CodiceFiscaleFatturaSemplificata.SelectionStart = Len(CodiceFiscaleFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

                End If

            Else

                ' Without the simplified-invoice group, focus starts on the surname, the first
                ' field of a private user.
                Cognome.Focus()

            End If

        End If

        ' The type selectors are taken out of the tab order on every run, so Tab skips them
        ' whatever type is chosen.
        AziendaPrivata.TabStop = False
        PubblicaAmministrazione.TabStop = False
        UtentePrivato.TabStop = False

    End Sub

    ''' <summary>
    ''' All three CheckedChanged handlers just rerun the layout method.
    ''' </summary>
    Private Sub AziendaPrivata_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AziendaPrivata.CheckedChanged

        AggiornaSituazioneTipologiaCliente()

    End Sub

    Private Sub UtentePrivato_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtentePrivato.CheckedChanged

        AggiornaSituazioneTipologiaCliente()

    End Sub

    Private Sub PubblicaAmministrazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PubblicaAmministrazione.CheckedChanged

        AggiornaSituazioneTipologiaCliente()

    End Sub

    '###############################################################################################################################################################################
    '#################### INIZIO
    'PORTATO PER ORA A MONTE AFFINCHE FARE QUESTA MODIFICA POSSA INTEGRARSI CON LE RICHIESTE FATTE IN DATA 06/11/2007
    Private Sub CaricaAnagraficaGiaPresente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaricaAnagraficaGiaPresente.Click
        ' The same loader is called by the VAT lookup below with "PartitaIva" as its argument;
        ' here it gets "RagioneSociale".
        CaricaDatiAnagrafica("RagioneSociale")
    End Sub
    'PORTATO PER ORA A MONTE AFFINCHE FARE QUESTA MODIFICA POSSA INTEGRARSI CON LE RICHIESTE FATTE IN DATA 06/11/2007
    '#################### FINE

    '###############################################################################################################################################################################

    ''' <summary>
    ''' Ricerca sul WebService i dati Anagrafici di una Partita Iva
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AggiornaAnagraficaWebService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaAnagraficaWebService.Click
        '###################################################################################################################################################################################################
        'DESCRIZIONE: Ricerca sul WebService i dati Anagrafici di una Partita Iva
        '###################################################################################################################################################################################################

        On Error Resume Next

        ' With On Error Resume Next above, a statement that raises is skipped and the next one
        ' runs, so the cursor reset at the end is still reached. Without activation, a message is
        ' shown and then the licence form. Close comes first because ShowDialog cannot open a form
        ' instance that is already visible.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Ricerca Web dati anagrafica - Versione BETA")

            F_Licenza.Close()
            F_Licenza.ShowDialog()

            Exit Sub

        End If

        ' When the web update is switched off, the method leaves before the wait cursor is set, so
        ' nothing needs restoring.
        If Not g_AggiornamentoDatiAnagraficaTramiteWebService Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim LocPartitaIva As String

        ' An 11-character value is used as it is. A 13-character value is read as a 2-letter
        ' country prefix plus 11 characters, and only the prefix is upper-cased: "it12345678901"
        ' becomes "IT12345678901". Any other length restores the cursor and exits quietly.
        If Len(Trim(PartitaIva.Text)) = 11 Then

            LocPartitaIva = Trim(PartitaIva.Text)

        Else

            If Len(Trim(PartitaIva.Text)) = 13 Then

                LocPartitaIva = UCase(Mid(Trim(PartitaIva.Text), 1, 2)) & Mid(Trim(PartitaIva.Text), 3, Len(Trim(PartitaIva.Text)))

            Else

                Me.Cursor = Cursors.Default
                Exit Sub

            End If

        End If

        ' The number, prefix included, must pass ControllaPIVA before any archive or web request.
        If Not ControllaPIVA(LocPartitaIva) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim LocEsisteAnagrafica As Boolean

        ' LocEsisteAnagrafica gates the web steps. It is set when a record is already loaded, and
        ' also when CercaAnagraficaDa("PartitaIva") returns False. When the search returns True,
        ' the user may load the archive record, and the web steps are skipped whatever the answer.
        If Val(IndiceAnagrafica.Text) > 0 Then 'Se l'anagrafica e' gia' caricata 

            LocEsisteAnagrafica = True

        Else 'Se non ho ancora caricato un'anagrafica

            If CercaAnagraficaDa("PartitaIva") Then 'Va bene inserire una R se voglio un'ampia ricerca 

                If MsgBox("La partita iva esiste corrisponde ad un'anagrafica presente in archivio, caricarla?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    CaricaDatiAnagrafica("PartitaIva")
                End If
            Else
                LocEsisteAnagrafica = True
            End If

        End If

        If LocEsisteAnagrafica Then

            ' DefaultButton2 makes No the default, so pressing Enter on the prompt does not start
            ' a download.
            If MsgBox("Scaricare dal web i dati relativi alla partita iva inserita?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Ricerca Web dati anagrafica - Versione BETA") = MsgBoxResult.Yes Then

                ScaricaDatiAnagraficiDaWebService(LocPartitaIva)

                ' The outcome is read back from globals after the call, and the header is filled
                ' only on "Positivo". Surname and name are blanked because the data fills the
                ' company-name field. Each assignment fires TextChanged, which marks the document
                ' modified.
                If g_EsitoRichiestaDatiAnagraficiWebService = "Positivo" Then

                    RagioneSociale.Text = g_RagioneSocialeWebService
                    Cognome.Text = ""
                    Nome.Text = ""
                    Indirizzo.Text = g_IndirizzoWebService
                    Cap.Text = g_CapWebService
                    Comune.Text = g_ComuneWebService
                    Provincia.Text = g_ProvinciaWebService
                    CodiceFiscale.Text = g_CodiceFiscaleWebService

                End If

            End If

            ' The second, optional report step depends on the VAT number in the program
            ' configuration (g_PartitaIvaInseritaInConfigurazioni), not on the customer's number
            ' typed above.
            If PartitaIvaAbilitataAScaricareReportCreditSafe(g_PartitaIvaInseritaInConfigurazioni) Then 'Verifico che questa sia la partita iva inserita in configurazione per Infocamere ed autorizzata a scaricare report CreditSafe

                If MsgBox("Visualizzare i dati aggiuntivi relativi alla partita iva inserita?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

                    ScaricaReportAziendaleWebService(LocPartitaIva)

                    If g_EsitoRichiestaReportAnagraficiWebService = "Positivo" Then

                        ' There are four message variants: the start date and the production value
                        ' each appear only when their text is non-empty, while risk and rating
                        ' always appear. The production value is converted to a number and shown
                        ' with g_DecimaliValuta decimals and a euro sign.
                        If g_DataRegistrazionePartitaIva <> "" Then

                            If g_ValoreUltimaProduzione <> "" Then

                                MsgBox("Data inizio: " & g_DataRegistrazionePartitaIva & vbLf & vbCr & "Valore Produzione: " & FormatNumber(ConvertiInNumero(g_ValoreUltimaProduzione), g_DecimaliValuta) & " €" & vbLf & vbCr & "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)

                            Else

                                MsgBox("Data inizio: " & g_DataRegistrazionePartitaIva & vbLf & vbCr & "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)

                            End If

                        Else

                            If g_ValoreUltimaProduzione <> "" Then

                                MsgBox("Valore Produzione: " & FormatNumber(ConvertiInNumero(g_ValoreUltimaProduzione), g_DecimaliValuta) & " €" & vbLf & vbCr & "Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)

                            Else

                                MsgBox("Rischio: " & g_Rischio & " (" & g_RischioValore & ")" & vbLf & vbCr & "Punteggio Rating: " & g_ValoreRating & "/100", MsgBoxStyle.Information)

                            End If

                        End If

                    End If

                End If

            End If

        End If

        ' This is reached after every path that passed the earlier checks. The wait cursor is
        ' cleared and focus returns to the VAT box with the caret at the end.
        Me.Cursor = Cursors.Default

        PartitaIva.Focus()
        PartitaIva.SelectionStart = Len(PartitaIva.Text)

        ' This turns off the resume-next handling before the method returns.
        On Error GoTo 0

    End Sub

    '###############################################################################################################################################################################

    Private Sub TimerAggiornamentoAnagraficaTramiteWebService_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAggiornamentoAnagraficaTramiteWebService.Tick
        '###################################################################################################################################################################################################
        'DESCRIZIONE: Gestione bottone Aggiorna
        '###################################################################################################################################################################################################

        If g_AggiornamentoDatiAnagraficaTramiteWebService Then
            ' The button is shown only when the web update is enabled. The VAT box is narrowed to
            ' 113 so that from x=3 it ends at 116, where the button starts; its label shrinks to
            ' 110 to stay inside it.
            AggiornaAnagraficaWebService.Visible = True
            LabelPartitaIva.Width = 110
            PartitaIva.Width = 113
        End If

        ' The timer works as a one-shot: it is stopped on its first tick, so this setup runs once.
        TimerAggiornamentoAnagraficaTramiteWebService.Stop()
        TimerAggiornamentoAnagraficaTramiteWebService.Enabled = False

    End Sub

    '###############################################################################################################################################################################

    Private Sub AziendaPrivata_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AziendaPrivata.MouseUp
        ' Only a mouse click on a type selector marks the document modified; CheckedChanged does
        ' not, so setting the type from code leaves the flag alone.
        Modificato = True
    End Sub

    Private Sub UtentePrivato_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UtentePrivato.MouseUp
        Modificato = True
    End Sub

    Private Sub PubblicaAmministrazione_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PubblicaAmministrazione.MouseUp
        Modificato = True
    End Sub

    Private Sub ImportaRigheDaExcelXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaRigheDaExcelXMLToolStripMenuItem.Click

        On Error Resume Next

        Cursor = Cursors.WaitCursor

        ' The import form opens without blocking this one and is restored if it was minimised;
        ' focus then goes to its file selector. Errors are skipped under On Error Resume Next.
        F_ImportaDaXML.Show()
        F_ImportaDaXML.WindowState = FormWindowState.Normal

        Cursor = Cursors.Default

        F_ImportaDaXML.SelezionaFile.Focus()

        On Error GoTo 0

    End Sub

    Private Sub ScontaRigheDocumentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScontaRigheDocumentoToolStripMenuItem.Click

        On Error Resume Next

        Dim Ind As Integer
        Dim LocPrezzoUnitario As Double = 0
        Dim LocPercentualeSconto As Double = 0
        Dim LocTestoSconto As String = ""

        ' The last grid row is the entry row, so a count of 1 or less means there are no document
        ' lines; the loop also stops one row before the end.
        If Righe.RowCount <= 1 Then Exit Sub

        ' Cancel or an empty answer returns "", which ends the method with nothing changed.
        LocTestoSconto = InputBox("Inserire la percentuale di sconto da applicare ai prezzi unitari presenti nel documento:", "Sconto multiplo")

        If LocTestoSconto = "" Then Exit Sub

        ' Dots become commas, so "12.5" and "12,5" reach ConvertiInNumero in the same comma form.
        LocTestoSconto = LocTestoSconto.Replace(".", ",")

        LocPercentualeSconto = ConvertiInNumero(LocTestoSconto)

        Me.Cursor = Cursors.WaitCursor

        ' The unit price is read from column 4 as displayed. New price = p − p/100 × s, so 80 with
        ' 10 becomes 80 − 0.8 × 10 = 72, rounded to g_DecimaliPrezzo. Rows with a zero price are
        ' skipped, and a zero percentage changes nothing.
        For Ind = 0 To Righe.RowCount - 2

            LocPrezzoUnitario = ConvertiInNumeroPerDB(Righe.Rows(Ind).Cells(4).FormattedValue)

            If LocPercentualeSconto <> 0 And LocPrezzoUnitario <> 0 Then

                Righe.Rows(Ind).Cells(4).Value = FormatNumber(LocPrezzoUnitario - LocPrezzoUnitario / 100 * LocPercentualeSconto, g_DecimaliPrezzo)
                ' The line total is recomputed after the new price is written, so TotaleRiga reads
                ' the discounted price.
                Righe.Rows(Ind).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Ind), g_DecimaliValuta)

            End If

        Next

        ' Document totals are recalculated once, after all lines have been updated.
        CalcolaTotali()

        Me.Cursor = Cursors.Default

        Righe.Focus()
        ' The DataGridView indexer takes column first, so the cursor lands in the first column of
        ' the entry row, ready for a new line.
        Righe.CurrentCell = Righe(0, Righe.RowCount - 1)

        On Error GoTo 0

    End Sub

    Private Sub CodiceFiscaleFatturaSemplificata_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscaleFatturaSemplificata.GotFocus

        If CodiceFiscaleFatturaSemplificata.Text <> "" Then
            CodiceFiscaleFatturaSemplificata.SelectionStart = Len(CodiceFiscaleFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera
        End If

        ' Only a full 16-character tax code is checked, turning red when ControllaCF rejects it;
        ' shorter input stays white so partial typing is not flagged. KeyUp repeats the check on
        ' every key, and the VAT box does the same at 11 characters.
        If Len(Trim(CodiceFiscaleFatturaSemplificata.Text)) = 16 Then
            If Not ControllaCF(CodiceFiscaleFatturaSemplificata.Text) Then CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.Red Else CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.White
        Else
            CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.White
        End If

    End Sub

    Private Sub PartitaIvaFatturaSemplificata_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIvaFatturaSemplificata.GotFocus

        If PartitaIvaFatturaSemplificata.Text <> "" Then PartitaIvaFatturaSemplificata.SelectionStart = Len(PartitaIvaFatturaSemplificata.Text) 'Posiziono il cursore alla fine dell'ultima lettera

        If Len(Trim(PartitaIvaFatturaSemplificata.Text)) = 11 Then
            If Not ControllaPIVA(PartitaIvaFatturaSemplificata.Text) Then PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.Red Else PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.White
        Else
            PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.White
        End If

    End Sub

    Private Sub PartitaIvaFatturaSemplificata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartitaIvaFatturaSemplificata.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Enter in the VAT box moves focus to the tax-code box and is swallowed.
        If KeyAscii = 13 Then

            CodiceFiscaleFatturaSemplificata.Focus()

        End If

        e.Handled = AscW(e.KeyChar) = 13

    End Sub

    Private Sub CodiceFiscaleFatturaSemplificata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CodiceFiscaleFatturaSemplificata.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Enter in the tax-code box is swallowed too, but focus stays where it is.
        If KeyAscii = 13 Then

        End If

        e.Handled = AscW(e.KeyChar) = 13

    End Sub

    Private Sub CodiceFiscaleFatturaSemplificata_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceFiscaleFatturaSemplificata.KeyUp

        If Len(Trim(CodiceFiscaleFatturaSemplificata.Text)) = 16 Then
            If Not ControllaCF(CodiceFiscaleFatturaSemplificata.Text) Then CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.Red Else CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.White
        Else
            CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.White
        End If

    End Sub

    Private Sub PartitaIvaFatturaSemplificata_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PartitaIvaFatturaSemplificata.KeyUp

        If Len(Trim(PartitaIvaFatturaSemplificata.Text)) = 11 Then
            If Not ControllaPIVA(PartitaIvaFatturaSemplificata.Text) Then PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.Red Else PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.White
        Else
            PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.White
        End If

    End Sub

    Private Sub CodiceFiscaleFatturaSemplificata_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscaleFatturaSemplificata.LostFocus

        ' Leaving the box clears any red mark and trims the text. If trimming changes the text,
        ' TextChanged fires and the document is marked modified.
        CodiceFiscaleFatturaSemplificata.BackColor = System.Drawing.Color.White
        CodiceFiscaleFatturaSemplificata.Text = Trim(CodiceFiscaleFatturaSemplificata.Text)

    End Sub

    Private Sub PartitaIvaFatturaSemplificata_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIvaFatturaSemplificata.LostFocus

        PartitaIvaFatturaSemplificata.BackColor = System.Drawing.Color.White
        PartitaIvaFatturaSemplificata.Text = Trim(PartitaIvaFatturaSemplificata.Text)

    End Sub

    Private Sub CodiceFiscaleFatturaSemplificata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscaleFatturaSemplificata.TextChanged

        Modificato = True 'Segnalo che il documento e' stato modificato

    End Sub

    Private Sub PECFatturaSemplificata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PECFatturaSemplificata.TextChanged

        Modificato = True 'Segnalo che il documento e' stato modificato

    End Sub

    Private Sub CodiceUfficioFatturaSemplificata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceUfficioFatturaSemplificata.TextChanged

        Modificato = True 'Segnalo che il documento e' stato modificato

    End Sub

    Private Sub PartitaIvaFatturaSemplificata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIvaFatturaSemplificata.TextChanged

        Modificato = True 'Segnalo che il documento e' stato modificato

    End Sub

    Private Sub PredefinitoPartitaIva_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoPartitaIva.MouseUp

        ' Choosing which code is the default also moves focus to that code's box.
        PartitaIvaFatturaSemplificata.Focus()

    End Sub

    Private Sub PredefinitoCodiceFiscale_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PredefinitoCodiceFiscale.MouseUp

        CodiceFiscaleFatturaSemplificata.Focus()

    End Sub

    Private Sub SiglaNazioneFatturaSemplificata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SiglaNazioneFatturaSemplificata.TextChanged

        Modificato = True 'Segnalo che il documento e' stato modificato

    End Sub

    ''' <summary>
    ''' Adds, above the entry row, a discount line for a total amount asked to the user: a negative
    ''' price on one unit, with the VAT code of the first line that has one.
    ''' </summary>
    Private Sub InserisciTotaleScontoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InserisciTotaleScontoToolStripMenuItem.Click
        Dim Importo As Double
        Dim CodiceIva As String = ""
        Dim Riga As Integer

        ' A zero amount, or a Cancel that gives 0, stops before anything changes. The VAT code
        ' comes from the first line with a non-blank code; if no line has one, the user is told to
        ' enter lines first.
        Importo = ConvertiInNumero(InputBox("Importo totale dello sconto da inserire:", "Inserisci totale sconto"))
        If Importo = 0 Then Exit Sub
        For R As Integer = 0 To Righe.RowCount - 2
            If Trim(Convert.ToString(Righe.Rows(R).Cells(NumColCodiceIva).Value)) <> "" Then
                CodiceIva = Trim(Convert.ToString(Righe.Rows(R).Cells(NumColCodiceIva).Value))
                Exit For
            End If
        Next
        If CodiceIva = "" Then
            MsgBox("Attenzione, inserire prima le righe del documento!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Inserting at RowCount − 1 puts the new row just above the entry row, and after the
        ' insert it sits at RowCount − 2. With 2 lines plus the entry row, the row goes in at
        ' index 2 and the count becomes 4.
        Righe.Rows.Insert(Righe.RowCount - 1, 1)
        Riga = Righe.RowCount - 2
        Righe.Rows(Riga).Cells(NumColDescrizione).Value = "Sconto"
        Righe.Rows(Riga).Cells(NumColQta).Value = FormatNumber(1, DecimaliQtaDocumento)
        ' The sign is forced negative, so entering 15 or −15 both give a unit price of −15 on
        ' quantity 1.
        Righe.Rows(Riga).Cells(NumColPrezzoUnitario).Value = FormatNumber(-Math.Abs(Importo), DecimaliPrezzoDocumento)
        Righe.Rows(Riga).Cells(NumColCodiceIva).Value = CodiceIva
        ' Articolo 0 marks a line that is not an item, so the counter-sale export below leaves it
        ' out.
        Righe.Rows(Riga).Cells(NumColArticolo).Value = 0
        ' The line total is derived from the cells just written, and then the document totals are
        ' recalculated.
        Righe.Rows(Riga).Cells(NumColPrezzoTotale).Value = FormatNumber(TotaleRiga(Riga), g_DecimaliValuta)
        CalcolaTotali()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Hands the item lines of the document to the counter sale (F_Banco), which then registers
    ''' them as a new counter document.
    ''' </summary>
    Private Sub EsportaArticoliInVenditaAlBancoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EsportaArticoliInVenditaAlBancoToolStripMenuItem.Click
        ' The counter-sale form is shown before lines are added. Only rows whose Articolo cell is
        ' 1 are sent, with their code and displayed quantity. The count covers only calls where
        ' AggiungiArticolo returned True, so refused items are not included in the final message.
        Dim Esportati As Integer = 0
        F_Banco.Show()
        For R As Integer = 0 To Righe.RowCount - 2
            If Val(Convert.ToString(Righe.Rows(R).Cells(NumColArticolo).Value)) = 1 Then
                If F_Banco.AggiungiArticolo(Trim(Convert.ToString(Righe.Rows(R).Cells(NumColCodice).Value)), ConvertiInNumero(Righe.Rows(R).Cells(NumColQta).FormattedValue)) Then Esportati += 1
            End If
        Next
        F_Banco.BringToFront()
        MsgBox("Articoli esportati in vendita al banco: " & Esportati, MsgBoxStyle.Information)
    End Sub

End Class
