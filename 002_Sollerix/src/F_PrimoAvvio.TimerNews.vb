' Runs the first-start form's one-time startup work when TimerNews fires. It reads settings from
' infopro.ini in the shared folder into globals and locals, then uses them to set menu items and
' permissions, show news or a cloud message, check whether a forced update is due, ask for privacy
' acceptance, start helper executables and send statistics at most once a day. The handler runs
' under On Error Resume Next, so any statement that fails is skipped and the steps after it still
' run. Several branches end the process with End. TrovaPrimaPosizioneLiberaGroupBox counts the
' visible info boxes so the next box can take the first free slot.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class F_PrimoAvvio

    Inherits System.Windows.Forms.Form

 
#Region " Variabili Private "

#End Region

#Region " Routine Vbase "

    Private Sub TimerNews_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNews.Tick

        ' Any failing statement below, such as a missing key, an unreadable file or a failed call,
        ' is skipped silently and execution continues on the next line.
        On Error Resume Next

        Dim MessaggioDisattivaPI As String = ""
        Dim LoggaInFreeMode As String = ""
        Dim BloccaStampaPerUtentiSenzaFramework4 As String = ""
        Dim AccettazioneObbligatoriaPrivacyCloud As String = ""

        Dim AccettazioneObbligatoriaPrivacyLocale As String = ""

        ' These two form-level values are cleared first, so a missing infopro.ini leaves them
        ' empty and the assistance menu items below stay hidden.
        AcquistoAssistenzaTelefonicaAbilitato = ""
        LinkInformazioniAssistenza = ""

        ' Runs on every tick, whether or not infopro.ini exists, using the DataCerta value from
        ' DatiSoftware.ini.
        ScriviDataOdiernaSuDB(True, LeggiSuIni(g_CartellaCondivisa & "\DatiSoftware.ini", "Dati", "DataCerta", "", False))

        If File.Exists(g_CartellaCondivisa & "\infopro.ini") Then

            ' The section name is "DISATTIVA-PI" joined to the configured partita IVA, so only an
            ' install with that exact value finds a message here.
            MessaggioDisattivaPI = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "DISATTIVA-PI" & g_PartitaIvaInseritaInConfigurazioni, "Messaggio", "", False)
            LoggaInFreeMode = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "Gratis", "", False)
            g_UrleSollerix = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "UrleSollerix", "", False)
            ' An empty or missing UrleSollerix key falls back to the built-in address.
            If g_UrleSollerix = "" Then
                g_UrleSollerix = "https://e-commerce.example/"
            End If
            VisualizzaContrattoDiLicenza = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "VisualizzaContrattoDiLicenza", "", False)

            BloccaStampaPerUtentiSenzaFramework4 = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "BloccaStampaPerUtentiSenzaFramework4", "", False)

            g_URLPaginaInformazioniFatturaElettronica = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "FatturaElettronica", "URLPaginaInformazioniFatturaElettronica", "", False)

            g_URLElencoEsitiFatturePA = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "FatturaElettronica", "URLElencoEsitiFatturePA", "", False)

            g_URLInvioFatturePA = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "FatturaElettronica", "URLInvioFatturePA", "", False)

            g_IDFE2CSOL = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "FatturaElettronica", "IDFE2CSOL", "", False)

            ' Val turns a missing or non-numeric value into 0.
            NumeroDiLampeggiAggiornamento = Val(LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "LampeggiComponenti", "Aggiornamento", "", False))

            g_AOV = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "AggiornamentoNecessario", "AOV", "", False)

            g_AOD = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "AggiornamentoNecessario", "AOD", "", False)

            ' The server IP is read, trimmed and passed through DecriptaStringaIP only for a
            ' non-cloud archive or a local SQL archive. In other cases IPServerPrincipaleSQL keeps
            ' its earlier value.
            If g_ArchivioinCloud = False Or g_ArchivioSQLLocale = True Then
                IPServerPrincipaleSQL = DecriptaStringaIP(Trim(LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "IPServerPrincipaleSQL", "", False)))
            End If

            g_URLTerminiECondizioniIubenda = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "URLTerminiECondizioniIubenda", "", False)

            g_URLPrivacyPolicyIubenda = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "URLPrivacyPolicyIubenda", "", False)

            g_URLNominaResponsabileIubenda = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "URLNominaResponsabileIubenda", "", False)

            AccettazioneObbligatoriaPrivacyCloud = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "AccettazioneObbligatoriaPrivacyCloud", "", False)

            AccettazioneObbligatoriaPrivacyLocale = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "AccettazioneObbligatoriaPrivacyLocale", "", False)

            ' Only the value "si" turns the flag on. An empty value, which the "" default gives
            ' for a missing key, or any other text sets it False.
            If LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "FatturaElettronica", "WebServiceInManutenzione", "", False) = "si" Then
                g_WebServiceInManutenzione = True
            Else
                g_WebServiceInManutenzione = False
            End If

            ' The text is trimmed before the check, so a value made only of spaces also gets the
            ' default notice.
            g_DicituraManutenzioneWebService = Trim(LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "FatturaElettronica", "DicituraManutenzioneWebService", "", False))
            If g_DicituraManutenzioneWebService = "" Then
                g_DicituraManutenzioneWebService = "Manutenzione del servizio in corso ... riprovare al prossimo avvio di Sollerix."
            End If

            AcquistoAssistenzaTelefonicaAbilitato = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "AcquistoAssistenzaTelefonicaAbilitato", "", False)

            LinkInformazioniAssistenza = LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "LinkInformazioniAssistenza", "", False)

            If LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "AggiornamentoDatiAnagraficaTramiteWebService", "", False) = "si" Then
                g_AggiornamentoDatiAnagraficaTramiteWebService = True
            Else
                g_AggiornamentoDatiAnagraficaTramiteWebService = False
            End If

        End If

        ' These items are only ever made visible here and never hidden again.
        If AcquistoAssistenzaTelefonicaAbilitato = "si" Then
            AcquistaAssistenzaTelefonica.Visible = True
        End If
        If LinkInformazioniAssistenza <> "" Then
            ToolStripMenuItem13.Visible = True
            InformazioniAssistenza.Visible = True
        End If

        ' A non-administrator gets the electronic invoice and NSO menus only with document
        ' permissions. The counter and portal items are always disabled for such a user.
        If g_Utente <> "Amministratore" Then

            If g_PermessiDocumenti Then
                FattureElettroniche.Enabled = True
                OrdiniNSOToolStripMenuItem.Enabled = True
            End If
            ContatoreFEToolStripMenuItem.Enabled = False
            IlPortaleDelCommercialista.Enabled = False
            If AttivazioneServizioFE.Visible Then
                AttivazioneServizioFE.Enabled = False
            End If

        Else
            FattureElettroniche.Enabled = True
            OrdiniNSOToolStripMenuItem.Enabled = True
        End If

        ' The activation item is shown only while the "RegistrazioneServizioFEEffettuato" flag is
        ' not "si". A non-administrator sees it but cannot use it.
        If FattureElettroniche.Enabled Then
            If LeggiVarString("RegistrazioneServizioFEEffettuato") = "si" Then
                AttivazioneServizioFE.Visible = False
            Else
                AttivazioneServizioFE.Visible = True
                If g_Utente <> "Amministratore" Then
                    AttivazioneServizioFE.Enabled = False
                End If
            End If
        End If

        If File.Exists(g_CartellaCondivisa & "\infopro.ini") Then

            ' A non-empty deactivation message on an activated install stops the timer, deletes
            ' all licences, shows the message, closes the database connection and ends the
            ' process. A non-activated install ignores the message.
            If MessaggioDisattivaPI <> "" Then

                If g_Attivato = True Then
                    TimerNews.Stop()
                    TimerNews.Enabled = False

                    CancellaTutteLeLicenze()

                    MsgBox(MessaggioDisattivaPI, MsgBoxStyle.Information)
                    ConnessioneDB.Close()
                    End

                End If

            End If

        End If

        Dim LoggaInModalitaGratuita As Boolean

        If File.Exists(g_CartellaCondivisa & "\infopro.ini") Then

            If LoggaInFreeMode = "si" Then
                LoggaInModalitaGratuita = True
            Else
                LoggaInModalitaGratuita = False
            End If

        End If

        ' The keys depend on activation state: "Gratis"/"LinkGratis"/"TestoLinkGratis" when not
        ' activated, "Attivo"/"LinkAttivo"/"TestoLinkAttivo" when activated.
        If File.Exists(g_CartellaCondivisa & "\newspro.ini") Then

            If Not g_Attivato Then
                g_News = LeggiSuIni(g_CartellaCondivisa & "\newspro.ini", "Sollerix", "Gratis", "", False)
                g_LinkNews = LeggiSuIni(g_CartellaCondivisa & "\newspro.ini", "Sollerix", "LinkGratis", "", False)
            Else
                g_News = LeggiSuIni(g_CartellaCondivisa & "\newspro.ini", "Sollerix", "Attivo", "", False)
                g_LinkNews = LeggiSuIni(g_CartellaCondivisa & "\newspro.ini", "Sollerix", "LinkAttivo", "", False)
            End If

            If g_News <> "" Then

                GroupBoxInfoNews.Visible = True

                News.Text = g_News


                ' The flag is set before DisegnaForm so that the redraw accounts for the news box.
                NewsCaricata = True
                DisegnaForm()

            End If

            If Not g_Attivato Then
                LinkLabel1.Text = LeggiSuIni(g_CartellaCondivisa & "\newspro.ini", "Sollerix", "TestoLinkGratis", "", False)
            Else
                LinkLabel1.Text = LeggiSuIni(g_CartellaCondivisa & "\newspro.ini", "Sollerix", "TestoLinkAttivo", "", False)
            End If

            If g_LinkNews <> "" Then
                ' The link covers the whole label text, from index 0 for Len(text) characters. For
                ' a 12-character label, characters 0 to 11 are clickable.
                LinkLabel1.Links.Add(0, Len(LinkLabel1.Text), g_LinkNews)
            End If

        End If

        ' The cloud message is used only when no news from newspro.ini was shown, so file news
        ' takes precedence over it.
        If g_ArchivioinCloud = True And GroupBoxInfoNews.Visible = False Then

            LeggiParametriCloud()

            If Not (g_MessaggioPerUtentiCloud = "") Then

                GroupBoxInfoNews.Visible = True

                News.Text = g_MessaggioPerUtentiCloud

                If Not (g_TitoloMessaggioPerUtentiCloud = "") Then
                    LinkLabel1.Text = g_TitoloMessaggioPerUtentiCloud
                    LinkLabel1.Visible = True

                    If Not (g_LinkTitoloMessaggioPerUtentiCloud = "") Then
                        LinkLabel1.Links.Add(0, Len(LinkLabel1.Text), g_LinkTitoloMessaggioPerUtentiCloud)
                    End If
                End If

                NewsCaricata = True
                DisegnaForm()

            End If

        End If

        ' The licence item needs both the "si" setting and a terms URL. If either is missing, it
        ' is hidden.
        If (VisualizzaContrattoDiLicenza = "si" And Not g_URLTerminiECondizioniIubenda = "") Then
            Licenza.Visible = True
        Else
            Licenza.Visible = False
        End If

        AggiornaSituazioneGroupBoxMenu()

        InserisciRigheStartScaricateInDB()

        ' The timer is stopped here, before the message boxes and dialogs below. This keeps
        ' further ticks from re-entering the update check, privacy dialog and launches.
        TimerNews.Stop()
        TimerNews.Enabled = False

        If EsistenzaConnessioneInternet() = False Then
            ConnessioneAdInternetNonRilevata = True
        Else
            ConnessioneAdInternetNonRilevata = False
        End If
        ' The activation item is enabled whether or not an internet connection was found.
        AttivaLicenza.Enabled = True


        Dim AggiornaSoftware As Boolean = False

        ' An update is forced only when g_AOV is set and the current version converted by
        ' ConvertiInNumero is not above it. If g_AOD holds a date, that date must also be today or
        ' earlier. If g_AOD is not a date, the version test alone decides.
        If g_AOV <> "" Then

            If IsDate(g_AOD) Then

                If DateValue(g_AOD) <= Now().Date And ConvertiInNumero(g_Versione) <= g_AOV Then
                    AggiornaSoftware = True
                End If

            Else

                If ConvertiInNumero(g_Versione) <= g_AOV Then
                    AggiornaSoftware = True
                End If

            End If

        End If

        ' An executable 365 or more days older than today forces the update whatever infopro.ini
        ' says. For example, 400 days gives 400 >= 365, so the update is forced.
        If DateDiff(DateInterval.Day, g_DataEseguibile, Now().Date) >= 365 Then
            AggiornaSoftware = True
        End If

        ' When an update is forced, the program closes whether the user answers Yes or No. Only
        ' Yes tries to open the download page.
        If AggiornaSoftware Then

            If MsgBox("Attenzione aggiornamento software necessario." & vbNewLine & "Procedere con l'aggiornamento?", vbYesNo + vbQuestion) = vbYes Then

                MsgBox("Attenzione, il software Sollerix si chiuderà automaticamente e partirà il download della nuova versione!", vbInformation)

                If File.Exists(g_CartellaCondivisa & "\infopro.ini") Then
                    Dim IndirizzoSoftwareOnLine As String = Trim(LeggiSuIni(g_CartellaCondivisa & "\infopro.ini", "Sollerix", "SoftwareOnLine", "", False))
                    Dim UriSoftwareOnLine As Uri = Nothing
                    ' The browser is opened only for an absolute http or https address. Any other
                    ' value in "SoftwareOnLine" is ignored and nothing is opened.
                    If Uri.TryCreate(IndirizzoSoftwareOnLine, UriKind.Absolute, UriSoftwareOnLine) AndAlso (UriSoftwareOnLine.Scheme = Uri.UriSchemeHttp OrElse UriSoftwareOnLine.Scheme = Uri.UriSchemeHttps) Then
                        Process.Start(UriSoftwareOnLine.AbsoluteUri)
                    End If
                End If

                ChiudiTuttiFormAperti(Me.Name)

                ' The flag is set before Me.Close so that the form is allowed to close. End then
                ' terminates the process.
                g_PuoiChiudereFormPrimoAvvio = True
                Me.Close()

                End

            Else

                ChiudiTuttiFormAperti(Me.Name)

                g_PuoiChiudereFormPrimoAvvio = True
                Me.Close()

                End

            End If

        End If

        ' The privacy dialog is shown only when its "si" setting is on, all three policy URLs are
        ' non-empty and acceptance is not already recorded in the database. Local archives use the
        ' local setting. Cloud archives use the cloud setting and also require that the SQL
        ' archive is not local.
        If g_ArchivioinCloud = False Then
            If AccettazioneObbligatoriaPrivacyLocale = "si" Then
                If g_URLPrivacyPolicyIubenda <> "" And g_URLTerminiECondizioniIubenda <> "" And g_URLNominaResponsabileIubenda <> "" And Not g_PrivacyPolicyAccettateSulDatabase Then
                    F_PrivacyPolicy.ShowDialog()
                End If
            End If
        Else
            If AccettazioneObbligatoriaPrivacyCloud = "si" Then
                If g_ArchivioinCloud = True And g_ArchivioSQLLocale = False Then
                    If g_URLPrivacyPolicyIubenda <> "" And g_URLTerminiECondizioniIubenda <> "" And g_URLNominaResponsabileIubenda <> "" And Not g_PrivacyPolicyAccettateSulDatabase Then
                        F_PrivacyPolicy.ShowDialog()
                    End If
                End If
            End If
        End If

        ' The local invoice update runs only for an activated install with a non-empty customer
        ' code, when AggiornaSituazioneLocaleFE.exe exists and is not already running. The
        ' notifications timer starts only if its menu option is checked.
        If g_Attivato Then
            If g_CodiceCliente2CSolution <> "" Then
                If File.Exists(My.Application.Info.DirectoryPath & "\AggiornaSituazioneLocaleFE.exe") Then
                    If Not EseguibileInEsecuzione("AggiornaSituazioneLocaleFE.exe") Then
                        EseguiAggiornamentoFESuDBLocale()
                        If NotificheFEAutomatiche.Checked Then
                            TimerNotificheFE.Enabled = True
                            TimerNotificheFE.Start()
                        End If
                    End If
                End If
            End If
        End If

        If g_Attivato Then
            If g_CodiceCliente2CSolution <> "" Then
                ' The credentials are written to the invoice ini before NSO.exe starts, so they
                ' are in place when it runs. NSO.exe is then started with argument 1, but only if
                ' it exists and is not already running.
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "ParametriNSO", "CodiceClientezalvoVo", g_CodiceCliente2CSolution, False)
                ScriviSuIni(g_CartellaCondivisa & "\" & g_FileFEINI, "ParametriNSO", "PasswordCifratazalvoVo", g_PasswordCifrata2CSolution, False)
                If File.Exists(My.Application.Info.DirectoryPath & "\NSO.exe") Then
                    If Not EseguibileInEsecuzione("NSO.exe") Then
                        Process.Start(My.Application.Info.DirectoryPath & "\NSO.exe", 1)
                    End If
                End If
            End If
        End If

        Dim InvioStatistiche As String

        InvioStatistiche = LeggiVarString("F_InvioStatistiche")

        ' The last-send date limits statistics to once per day. A stored date other than today
        ' sends them, and so does a value that IsDateCris does not accept as a date, such as an
        ' empty value on first use.
        If IsDateCris(InvioStatistiche) Then
            If DateValue(InvioStatistiche) <> DateValue(Now().Date) Then
                InviaStatistiche()
            End If
        Else
            InviaStatistiche()
        End If

        ' Restores normal error handling, so an error after this line is raised again instead of
        ' being skipped.
        On Error GoTo 0

    End Sub

#End Region

#Region " Routine Variabili "

    ''' <summary>
    ''' Returns how many of the nine info group boxes are visible, which is the index of the first
    ''' free slot. For example, if only the update and notices boxes are visible, it returns 2. The
    ''' order of the checks does not change the result.
    ''' </summary>
    Public Function TrovaPrimaPosizioneLiberaGroupBox() As Int32
        Dim PrimaPosizioneTrovata As Int32 = 0

        If GroupBoxAggiornamento.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxRinnovoCodiceRimozionePubblicita.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxRinnovoCloudCode.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxAvvisi.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxSmartphone.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxSuggerisci.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxIntestazioneNonConfigurata.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxGenerico.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        If GroupBoxNotificheFE.Visible = True Then
            PrimaPosizioneTrovata = PrimaPosizioneTrovata + 1
        End If

        Return PrimaPosizioneTrovata

    End Function


#End Region

#Region " Windows Form Designer generated code "


#End Region

End Class
