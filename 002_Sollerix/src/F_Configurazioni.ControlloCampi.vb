' Validates and loads the company configuration form, builds a live preview of the printed
' document header, and runs the database update from within the form. Load fills printers, fonts
' and saved settings while NonCaricareEsempiFont holds the preview back, then clears the flag and
' draws the preview once with CaricaEsempiFont. That preview doubles as a font check: its error
' handlers write "Carattere Non Supportato" into the sample labels, and ControllaCampi refuses to
' pass while either label holds that text. The Modificato flag, cleared at the end of Load,
' decides whether Chiudi must ask VerificaModificato before closing.
Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only when every check passes. Each failing check shows a critical message box,
    ''' sets False and leaves at once, so only the first problem is reported; some checks also move
    ''' focus to the offending field. It also fills defaults: empty calculation percentages and
    ''' empty decimal counts are written back into the form as a side effect.
    ''' </summary>
    Public Function ControllaCampi() As Boolean
        On Error Resume Next

        ControllaCampi = True

        ' An empty administrator password is accepted; a non-empty one needs at least 4
        ' characters, counted on the untrimmed text.
        If Trim(PasswordProgramma.Text) <> "" Then
            If PasswordProgramma.TextLength < 4 Then
                MsgBox("Attenzione, la password deve essere composta da almeno 4 caratteri.", MsgBoxStyle.Critical)
                ControllaCampi = False
                Exit Function
            End If
        End If

        ' Both fields are trimmed before comparing, so surrounding spaces do not matter; with an
        ' empty password the confirmation must be empty too.
        If Trim(PasswordProgramma.Text) <> Trim(ConfermaPasswordProgramma.Text) Then
            MsgBox("Attenzione, i campi PASSWORD e CONFERMA PASSWORD dell'amministratore devono essere valorizzati nello stesso modo.", MsgBoxStyle.Critical)
            ControllaCampi = False
            Exit Function
        End If

        If Trim(RagioneSociale.Text) = "" Then
            MsgBox("Attenzione, la ragione sociale è obbligatoria.", MsgBoxStyle.Critical)
            ControllaCampi = False
            RagioneSociale.Focus()
            Exit Function
        End If

        If Trim(Indirizzo.Text) = "" Then
            MsgBox("Attenzione, l'indirizzo è obbligatorio.", MsgBoxStyle.Critical)
            ControllaCampi = False
            Indirizzo.Focus()
            Exit Function
        End If

        If Trim(Cap.Text) = "" Then
            MsgBox("Attenzione, il cap è obbligatorio.", MsgBoxStyle.Critical)
            ControllaCampi = False
            Cap.Focus()
            Exit Function
        End If

        If Trim(Comune.Text) = "" Then
            MsgBox("Attenzione, il comune è obbligatorio.", MsgBoxStyle.Critical)
            ControllaCampi = False
            Comune.Focus()
            Exit Function
        End If

        ' Or does not short-circuit, so ControllaCorrettezzaProvincia runs even on empty text; "rm
        ' " fails on length alone (3). Only this check switches to TabGenerale before focusing.
        If Trim(Provincia.Text) = "" Or Provincia.TextLength <> 2 Or ControllaCorrettezzaProvincia(Provincia.Text) = False Then
            MsgBox("Attenzione, inserire correttamente la provincia (es. RM).", MsgBoxStyle.Critical)
            ControllaCampi = False
            TabControl1.SelectedTab = TabGenerale
            Provincia.Focus()
            Exit Function
        End If

        If Trim(PIva.Text) = "" Then
            MsgBox("Attenzione, la partita iva è obbligatoria.", MsgBoxStyle.Critical)
            ControllaCampi = False
            PIva.Focus()
            Exit Function
        End If

        ' These texts are written by the error handlers of CaricaEsempiFont, so this check
        ' reflects the fonts only as of the last preview refresh.
        If EsempioRagioneSociale.Text = "Carattere Non Supportato" Or EsempioRighe.Text = "Carattere Non Supportato" Then
            MsgBox("Attenzione, alcuni font scelti non sono supportati, è necessario modificarli!", MsgBoxStyle.Critical)
            ControllaCampi = False
            Exit Function
        End If

        ' Together with the next block this requires question and answer to be both filled or both
        ' empty.
        If Trim(DomandaRecuperoPassword.Text) <> "" And Trim(RispostaRecuperoPassword.Text) = "" Then
            MsgBox("Attenzione, la domanda e la risposta per il recupero password devono essere entrambe valorizzati!", MsgBoxStyle.Critical)
            ControllaCampi = False
            Exit Function
        End If

        If Trim(DomandaRecuperoPassword.Text) = "" And Trim(RispostaRecuperoPassword.Text) <> "" Then
            MsgBox("Attenzione, la domanda e la risposta per il recupero password devono essere entrambe valorizzati!", MsgBoxStyle.Critical)
            ControllaCampi = False
            Exit Function
        End If

        ' The question length counts the untrimmed text while the answer below counts trimmed
        ' text, so "ab  " passes as a question (length 4) but fails as an answer (length 2).
        If Trim(DomandaRecuperoPassword.Text) <> "" Then
            If Len(DomandaRecuperoPassword.Text) < 4 Then
                MsgBox("Attenzione, la domanda non può essere composta da meno di 4 caratteri!", MsgBoxStyle.Critical)
                ControllaCampi = False
                Exit Function
            End If
        End If

        If Trim(RispostaRecuperoPassword.Text) <> "" Then
            If Len(Trim(RispostaRecuperoPassword.Text)) < 4 Then
                MsgBox("Attenzione, la risposta non può essere composta da meno di 4 caratteri!", MsgBoxStyle.Critical)
                ControllaCampi = False
                Exit Function
            End If
        End If

        ' Not a rejection: when a proposed withholding is set but its calculation percentage
        ' converts to zero or less, the percentage is set to 100 and validation goes on.
        If ConvertiInNumero(RitenutaAccontoProposta.Text) > 0 Then
            If ConvertiInNumero(PercentualeCalcoloRitenutaProposta.Text) <= 0 Then
                PercentualeCalcoloRitenutaProposta.Text = "100"
            End If
        End If

        ' Same defaulting to 100 for the Enasarco calculation percentage.
        If ConvertiInNumero(EnasarcoProposto.Text) > 0 Then
            If ConvertiInNumero(PercentualeCalcoloEnasarcoProposto.Text) <= 0 Then
                PercentualeCalcoloEnasarcoProposto.Text = "100"
            End If
        End If

        ' The required length is the text box's MaxLength, so changing MaxLength changes both the
        ' rule and the message; an empty code is allowed.
        If Trim(CodiceUfficio.Text) <> "" Then
            If CodiceUfficio.TextLength <> CodiceUfficio.MaxLength Then
                MsgBox("Attenzione, l'identificativo aziendale per la fattura elettronica (codice destinatario) dev'esser composto da " & CodiceUfficio.MaxLength & " caratteri!", MsgBoxStyle.Critical)
                ControllaCampi = False
                Exit Function
            End If
        End If

        ' Only the existence of the file at the trimmed path is checked.
        If Trim(PercorsoAlternativoClientDiPosta.Text) <> "" Then
            If Not IO.File.Exists(Trim(PercorsoAlternativoClientDiPosta.Text)) Then
                MsgBox("Attenzione, il percorso alternativo del client di posta inserito non è valido!", MsgBoxStyle.Critical)
                ControllaCampi = False
                Exit Function
            End If
        End If

        If Trim(EmailAziendaleRicevuteInterventi.Text) <> "" Then
            If FormatoEmailCorretto(Trim(EmailAziendaleRicevuteInterventi.Text)) = False Then
                MsgBox("Attenzione, email per copia ricevuta interventi non valida!", MsgBoxStyle.Critical)
                ControllaCampi = False
                Exit Function
            End If
        End If

        ' Empty decimal counts default to 6, converted to text on assignment; non-empty values are
        ' kept as entered.
        If DecimaliPrezzoIngresso.Text = "" Then DecimaliPrezzoIngresso.Text = 6
        If DecimaliQtaIngresso.Text = "" Then DecimaliQtaIngresso.Text = 6


        On Error GoTo 0

    End Function

    ''' <summary>
    ''' With unsaved changes, VerificaModificato decides: a False result cancels the close and the
    ''' form stays open.
    ''' </summary>
    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        If Modificato Then
            If Not VerificaModificato() Then Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The update runs synchronously on the UI thread, so tabs and buttons stay disabled with a
    ''' wait cursor for the whole call, and g_CliccatoSuAggiornaDBDaConfigurazioni is True only
    ''' between the start and the end of this handler.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        g_CliccatoSuAggiornaDBDaConfigurazioni = True

        Button1.Text = "Aggiornamento e controllo DataBase...(l'operazione potrebbe richiedere alcuni minuti)"
        Button1.Enabled = False
        TabControl1.Enabled = False
        SalvaConfigurazione.Enabled = False
        Chiudi.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        CCreazioneDB.Text = "Aggiornamento database in corso, attendere..."
        ' Refresh paints the label now; the blocking call below would otherwise keep the new text
        ' from appearing until it returns.
        CCreazioneDB.Refresh()

        ' The target is the current archive path and name joined with a backslash.
        F_CreazioneAggiornamentoDB.CreaDatabase(g_DBPercorso & "\" & g_DBNome, "dbms.mdb", "Aggiornamento", False)

        CCreazioneDB.Text = "Operazione conclusa!"

        Button1.Text = "Aggiornamento e controllo DataBase"
        Button1.Enabled = True
        TabControl1.Enabled = True
        SalvaConfigurazione.Enabled = True
        Chiudi.Enabled = True
        Me.Cursor = Cursors.Default

        g_CliccatoSuAggiornaDBDaConfigurazioni = False

    End Sub

    Private Sub F_Configurazioni_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' AggiornaComboIncaricati is set outside this file; reloading on activation and then
        ' clearing the flag gives one reload per request, done when the user returns to this form.
        If AggiornaComboIncaricati = True Then
            CaricaComboIncaricati()
            AggiornaComboIncaricati = False
        End If

    End Sub

    Private Sub F_Configurazioni_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Copies the Enasarco checkbox state onto F_PrimoAvvio whenever this form closes, whether
        ' or not settings were saved; any error here, including in Dispose, is ignored.
        F_PrimoAvvio.Enasarco.Visible = AbilitaGestioneEnasarco.Checked
        Me.Dispose()
        On Error GoTo 0

    End Sub

    Private Sub F_Configurazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If
        Me.Text = "Sollerix    -    Configurazioni"

        ' Only Access and local SQL Server add the company name to the title; other database types
        ' keep the plain title. For Access the name is the file name without extension, e.g.
        ' "Demo.mdb" gives Azienda: "Demo".
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"

                Me.Text = Me.Text & "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"

            Case "SQLServerLocale"

                Me.Text = Me.Text & "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"

            Case Else

        End Select


        'TOOLTIP
        Dim ToolTip1 = New ToolTip()

        ToolTip1.SetToolTip(ImpostaParametriDefault, "Imposta i parametri di default (font, colori, dimensioni...)")
        ToolTip1.SetToolTip(CodiceUfficio, "Codice destinatario aziendale per la fattura elettronica")

        'IMPOSTA FONT E COLORE DELLE GRIGLIE
        GrigliaUtenti.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaUtenti.DefaultCellStyle.ForeColor = Color.Black

        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        GrigliaEnasarco.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaEnasarco.DefaultCellStyle.ForeColor = Color.Black

        PasswordProgramma.PasswordChar = "*"
        ConfermaPasswordProgramma.PasswordChar = "*"
        PasswordUtente.PasswordChar = "*"
        ConfermaPasswordUtente.PasswordChar = "*"

        TipoCassaINPSFatturaPA.Text = "TC22 - INPS"

        PercorsoArchivioInUso.Text = g_DBPercorso
        NomeArchivioInUso.Text = g_DBNome

        ' While this flag is True, CaricaEsempiFont resets the sample colors and returns at once,
        ' so filling the form below draws no preview until the flag is cleared and
        ' CaricaEsempiFont is called once at the end.
        NonCaricareEsempiFont = True

        'AGGIORNO COMBO CON ELENCO STAMPANTI DISPONIBILI
        CaricaStampanti()
        'AGGIORNO COMBO CON ELENCO FONT DISPONIBILI
        CaricaFont()

        CaricaConfigurazioni()

        CaricaComboIncaricati()

        'AGGIORNO GRIGLIA UTENTI
        AggiornaGrigliaUtenti()

        'AGGIORNO GRIGLIA ENASARCO
        AggiornaGrigliaEnasarco()

        'PULISCO I CAMPI AZIONI ENASARCO
        PulisciCampiEnasarco()

        ' The mobile users tab exists only for a cloud archive that is not local SQL; otherwise
        ' the page is removed from the tab control, not just hidden.
        If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
            AggiornaGrigliaUtentiDispositiviMobili()
        Else
            TabControl1.TabPages.Remove(TabUtentiMobili)
        End If

        ' The VAT number is locked when g_Attivato is True or for a cloud archive that is not
        ' local SQL, and editable otherwise.
        If g_Attivato = True Or (g_ArchivioinCloud = True And g_ArchivioSQLLocale = False) Then
            PIva.Enabled = False
        Else
            PIva.Enabled = True
        End If

        NonCaricareEsempiFont = False

        CaricaEsempiFont()

        ' The Impegnato group is shown only for these two exact VAT numbers; for any other value
        ' its checkbox is also cleared, so the option cannot stay on while hidden.
        If g_PartitaIvaInseritaInConfigurazioni = "00000000001" Or g_PartitaIvaInseritaInConfigurazioni = "00000000002" Then
            GroupBoxImpegnato.Visible = True
        Else
            GroupBoxImpegnato.Visible = False
            AbilitaGestioneImpegnato.Checked = False
        End If


        ' Cleared last, after all fields are filled, so the form starts out as unchanged.
        Modificato = False

    End Sub

    ''' <summary>
    ''' Appends every installed font family name to both font combos; the lists are not cleared
    ''' first, so a second call would repeat every entry. Errors while reading families are skipped.
    ''' </summary>
    Sub CaricaFont()

        On Error Resume Next

        Dim IF_Collection As New System.Drawing.Text.InstalledFontCollection()
        Dim VettoreFont As FontFamily() = IF_Collection.Families()
        Dim FontDiVettoreFont As FontFamily

        'CONTROLLO I FONT ACQUISITI UNO AD UNO
        For Each FontDiVettoreFont In VettoreFont

            FontRagioneSociale.Items.Add(FontDiVettoreFont.Name)
            FontRighe.Items.Add(FontDiVettoreFont.Name)

        Next

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Redraws the header preview from the current fields. A font that cannot be built jumps to
    ''' VediErrore (first label) or VediErrore2 (second label), which put a red "Carattere Non
    ''' Supportato" in place of the sample and resume at the following statement.
    ''' </summary>
    Sub CaricaEsempiFont()

        On Error GoTo VediErrore

        'DICHIARAZIONE VARIABILI
        Dim Dimensione As Single

        ' Colors are reset before the early exit, so the labels turn black even while
        ' NonCaricareEsempiFont suppresses the rest.
        EsempioRagioneSociale.ForeColor = Color.Black
        EsempioRighe.ForeColor = Color.Black

        If NonCaricareEsempiFont = True Then Exit Sub

        ' Val yields 0 for empty or non-numeric text, and a Font of size 0 makes the constructor
        ' throw; e.g. an empty size box sends the matching style line below to VediErrore.
        Dimensione = CSng(Val(DimensioneCarattereRagioneSocialeInStampa.Text))

        EsempioRagioneSociale.Text = ConvertiInStringa2(RagioneSociale.Text)

        ' Exactly one of these four lines matches the two checkboxes. If its Font fails, Resume
        ' Next lands on the next line, whose condition is false, so the placeholder font is kept.
        If RagioneSocialeInCorsivo.Checked = False And RagioneSocialeGrassetto.Checked = False Then EsempioRagioneSociale.Font = New Font(FontRagioneSociale.Text, Dimensione, FontStyle.Regular)
        If RagioneSocialeInCorsivo.Checked = True And RagioneSocialeGrassetto.Checked = False Then EsempioRagioneSociale.Font = New Font(FontRagioneSociale.Text, Dimensione, FontStyle.Italic)
        If RagioneSocialeInCorsivo.Checked = False And RagioneSocialeGrassetto.Checked = True Then EsempioRagioneSociale.Font = New Font(FontRagioneSociale.Text, Dimensione, FontStyle.Bold)
        If RagioneSocialeInCorsivo.Checked = True And RagioneSocialeGrassetto.Checked = True Then EsempioRagioneSociale.Font = New Font(FontRagioneSociale.Text, Dimensione, FontStyle.Bold Or FontStyle.Italic)

        ' Keeps the red placeholder color when the font failed; otherwise uses the color shown in
        ' ColoreRagioneSociale.
        If EsempioRagioneSociale.Text <> "Carattere Non Supportato" Then EsempioRagioneSociale.ForeColor = ColoreRagioneSociale.BackColor

        ' From here errors go to the second handler, so a failure in the detail lines marks only
        ' EsempioRighe.
        On Error GoTo VediErrore2

        Dimensione = CSng(Val(DimensioneCarattereRigheInStampa.Text))

        ' Builds the preview lines joined with vbLf and vbCr: address, tax identifiers, then the
        ' three free lines trimmed; when IT is checked the text "IT" is placed right before the
        ' VAT number.
        If IT.Checked = True Then
            EsempioRighe.Text = ConvertiInStringa2(Indirizzo.Text & " - " & Cap.Text & " " & Comune.Text & " (" & Provincia.Text & ") - " & Nazione.Text & vbLf & vbCr & "P.Iva IT" & PIva.Text & " - C.F. " & CodiceFiscale.Text & vbLf & vbCr & Trim(Riga1.Text) & vbLf & vbCr & Trim(Riga2.Text) & vbLf & vbCr & Trim(Riga3.Text))
        Else
            EsempioRighe.Text = ConvertiInStringa2(Indirizzo.Text & " - " & Cap.Text & " " & Comune.Text & " (" & Provincia.Text & ") - " & Nazione.Text & vbLf & vbCr & "P.Iva " & PIva.Text & " - C.F. " & CodiceFiscale.Text & vbLf & vbCr & Trim(Riga1.Text) & vbLf & vbCr & Trim(Riga2.Text) & vbLf & vbCr & Trim(Riga3.Text))
        End If

        If RigheInCorsivo.Checked = False And RigheGrassetto.Checked = False Then EsempioRighe.Font = New Font(FontRighe.Text, Dimensione, FontStyle.Regular)
        If RigheInCorsivo.Checked = True And RigheGrassetto.Checked = False Then EsempioRighe.Font = New Font(FontRighe.Text, Dimensione, FontStyle.Italic)
        If RigheInCorsivo.Checked = False And RigheGrassetto.Checked = True Then EsempioRighe.Font = New Font(FontRighe.Text, Dimensione, FontStyle.Bold)
        If RigheInCorsivo.Checked = True And RigheGrassetto.Checked = True Then EsempioRighe.Font = New Font(FontRighe.Text, Dimensione, FontStyle.Bold Or FontStyle.Italic)

        If EsempioRighe.Text <> "Carattere Non Supportato" Then EsempioRighe.ForeColor = ColoreRighe.BackColor
        LineaIntestazione.BackColor = ColoreLinea.BackColor

        If VisualizzaLineaInStampa.Checked = False Then
            LineaIntestazione.Visible = False
        Else
            LineaIntestazione.Visible = True
        End If

        ' Without a logo the texts shift left by the logo width plus 10 pixels; e.g. a 100-pixel
        ' logo moves the labels from x 231 to 121 and the line from 234 to 124. The line stays 3
        ' pixels right of the labels either way.
        If VisualizzaLogoInDocumenti.Checked = False Then
            EsempioRagioneSociale.Location = New Point(231 - LogoAzienda.Width - 10, 33)
            EsempioRighe.Location = New Point(231 - LogoAzienda.Width - 10, 76)
            LineaIntestazione.Location = New Point(234 - LogoAzienda.Width - 10, 67)
        Else
            EsempioRagioneSociale.Location = New Point(231, 33)
            EsempioRighe.Location = New Point(231, 76)
            LineaIntestazione.Location = New Point(234, 67)
        End If

        If VisualizzaLogoInDocumenti.Checked = False Then
            LogoAzienda.Visible = False
            LogoAziendaFull.Visible = False
        Else
            ' With the logo shown, the LogoFull and LogoStandard settings pick which picture is
            ' visible, and the full one is brought to the front.
            LogoAziendaFull.Visible = LogoFull.Checked
            LogoAzienda.Visible = LogoStandard.Checked
            LogoAziendaFull.BringToFront()
        End If

        On Error GoTo 0

        Exit Sub

' Bold Arial 16 in red keeps the sample readable, and this exact text is the marker ControllaCampi
' looks for.
VediErrore:
        EsempioRagioneSociale.Text = "Carattere Non Supportato"
        EsempioRagioneSociale.Font = New Font("Arial", 16, FontStyle.Bold)
        EsempioRagioneSociale.ForeColor = Color.Red

        Resume Next

' Same fallback for the detail lines, in bold Arial 9, also recognised by ControllaCampi.
VediErrore2:
        EsempioRighe.Text = "Carattere Non Supportato"
        EsempioRighe.Font = New Font("Arial", 9, FontStyle.Bold)
        EsempioRighe.ForeColor = Color.Red

        Resume Next
    End Sub

End Class
