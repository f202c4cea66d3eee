' Drives the warehouse and reseller parts of the first-run form: it shows or hides the reseller
' block and message box, tests whether the open database holds any real data, fills the info grid,
' and lets the user pick a default warehouse. The warehouse list comes from the shared VMagazzini
' table (column 1 code, column 2 description, rows 1 to 99, ended by the first empty code). The
' chosen default is kept in an ini file and copied into the g_ warehouse globals.
' NonEseguireSelectedIndexChangedMagazzino stops the combo handler from reacting while the code
' itself fills or restores the combos. NonEseguireActivatePerAzzeramentoArchivio stops a list
' reload while a change is in progress.
Imports System.IO
Imports Sollerix.Tabelle_di_Sistema
Imports System.IO.StringReader
Imports System.IO.File
Imports ActiveReports.Export.Pdf
Imports ActiveReports
Imports ActiveReports.Document
Imports System.Drawing.Printing

Imports OleDb.OleDbDataReader
Imports System.Security.Cryptography
Imports System.CodeDom.Compiler

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the reseller block only when the program is activated and a reseller code is set. If
    ''' not, the four controls are hidden and the method returns before touching their text, so the
    ''' labels keep whatever text they had.
    ''' </summary>
    Public Sub AggiornaAreaDatiRivenditore()
        ' Any runtime error below jumps to Uscita, which hides the whole block rather than leave
        ' it half filled.
        On Error GoTo Uscita

        If g_Attivato And g_CodiceRivenditoreSoftwareRivenditore <> "" Then
            LineaSeparazioneAreaDatiRivenditore.Visible = True
            LabelRagioneSocialeRivenditore.Visible = True
            LabelDatiRivenditore.Visible = True
            Label13.Visible = True
        Else
            LineaSeparazioneAreaDatiRivenditore.Visible = False
            LabelRagioneSocialeRivenditore.Visible = False
            LabelDatiRivenditore.Visible = False
            Label13.Visible = False
            Exit Sub
        End If

        LabelRagioneSocialeRivenditore.Text = g_RagioneSocialeRivenditoreSoftwareRivenditore
        ' In VB "\n" is a literal backslash followed by n, not a newline. Stored data such as "Via
        ' Roma 1\nMilano" is therefore shown on two lines.
        LabelDatiRivenditore.Text = g_DatiRivenditoreSoftwareRivenditore.Replace("\n", vbNewLine)

        ' Uscita is reached only through the error handler; the normal path leaves here with the
        ' block visible.
        On Error GoTo 0
        Exit Sub
Uscita:
        LineaSeparazioneAreaDatiRivenditore.Visible = False
        LabelRagioneSocialeRivenditore.Visible = False
        LabelDatiRivenditore.Visible = False
        Label13.Visible = False
    End Sub

    ''' <summary>
    ''' The label is cleared, and the two If False blocks never fill it. The messages are built
    ''' private first, then public, each starting with "- " and joined by vbLf &amp; vbCr. With both
    ''' set, the text is "- private" plus a line break plus "- public".
    ''' </summary>
    Public Sub AggiornaSezioneInformazioniSoftwareRivenditore()
        LabelInformazioniSoftwareRivenditore.Text = ""

        If False Then
            If g_Attivato Then
                LabelInformazioniSoftwareRivenditore.Text = "Licenza d'uso concessa a " & g_RagioneSocialeUtenteSoftwareRivenditore & " (P.Iva " & g_PartitaIvaUtenteSoftwareRivenditore & ")"
                LabelInformazioniSoftwareRivenditore.Text = LabelInformazioniSoftwareRivenditore.Text & vbLf & vbCr & "Scadenza: " & g_ScadenzaLicenzaSoftwareRivenditore
                LabelInformazioniSoftwareRivenditore.Text = LabelInformazioniSoftwareRivenditore.Text & vbLf & vbCr & "Versione: " & g_VersioneWinvoice
            Else
                LabelInformazioniSoftwareRivenditore.Text = "Licenza: DEMO (versione dimostrativa)"
                LabelInformazioniSoftwareRivenditore.Text = LabelInformazioniSoftwareRivenditore.Text & vbLf & vbCr & "Versione: " & Chr(34) & g_VersioneWinvoice & Chr(34)
            End If
        End If

        If False Then
            If g_Attivato Then
                LabelInformazioniSoftwareRivenditore.Text = "Licenza d'uso concessa a " & g_RagioneSocialeUtenteSoftwareRivenditore & " (P.Iva " & g_PartitaIvaUtenteSoftwareRivenditore & ")"
                LabelInformazioniSoftwareRivenditore.Text = LabelInformazioniSoftwareRivenditore.Text & vbLf & vbCr & "Scadenza: " & g_ScadenzaLicenzaSoftwareRivenditore
                LabelInformazioniSoftwareRivenditore.Text = LabelInformazioniSoftwareRivenditore.Text & vbLf & vbCr & "Versione: " & g_VersioneXBill
            Else
                LabelInformazioniSoftwareRivenditore.Text = "Licenza: DEMO (versione dimostrativa)"
                LabelInformazioniSoftwareRivenditore.Text = LabelInformazioniSoftwareRivenditore.Text & vbLf & vbCr & "Versione: " & Chr(34) & g_VersioneXBill & Chr(34)
            End If
        End If

        'Carica messaggi pubblici/privati
        MessaggioPubblicoPrivato.Text = ""
        If g_MessaggioPrivatoSoftwareRivenditore <> "" Then
            MessaggioPubblicoPrivato.Text = "- " & g_MessaggioPrivatoSoftwareRivenditore
        End If
        If g_MessaggioPubblicoSoftwareRivenditore <> "" Then
            If MessaggioPubblicoPrivato.Text <> "" Then
                MessaggioPubblicoPrivato.Text = MessaggioPubblicoPrivato.Text & vbLf & vbCr & "- " & g_MessaggioPubblicoSoftwareRivenditore
            Else
                MessaggioPubblicoPrivato.Text = "- " & g_MessaggioPubblicoSoftwareRivenditore
            End If
        End If
        ' The group box is only ever made visible here, never hidden, so it stays shown after the
        ' messages are later emptied.
        If MessaggioPubblicoPrivato.Text <> "" Then
            GroupBoxMessaggi.Visible = True
        End If

        ' The expiry check runs only when the stored value parses as a date. Otherwise the warning
        ' label keeps its current visibility.
        If IsDateCris(g_ScadenzaLicenzaSoftwareRivenditore) Then
            ' The day difference is negative once the licence has expired, so past dates also show
            ' the warning. Expiry 10 days ago gives -10, 29 days ahead gives 29, and both are
            ' below 30. Exactly 30 days ahead hides it.
            If DateDiff(DateInterval.Day, DateValue(Now.Date), DateValue(g_ScadenzaLicenzaSoftwareRivenditore)) < 30 Then
                LabelLicenzaInScadenzaSoftwareRivenditore.Visible = True
            Else
                LabelLicenzaInScadenzaSoftwareRivenditore.Visible = False
            End If
        End If

        ' The picture follows the message box's visibility, whichever way it was set earlier.
        PictureBox9.Visible = GroupBoxMessaggi.Visible
    End Sub

    Private Sub VersioneSoftwareRivenditore_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VersioneSoftwareRivenditore.SelectedIndexChanged
        If False Then
            g_VersioneWinvoice = VersioneSoftwareRivenditore.Text
            ImpostaFormWinvoiceInBaseAllaVersione()
        End If

        If False Then
            g_VersioneXBill = VersioneSoftwareRivenditore.Text
            ImpostaFormXBillInBaseAllaVersione()
        End If
    End Sub

    ''' <summary>
    ''' The flag is set before the dialog opens so that the licence form can see it was opened from
    ''' here.
    ''' </summary>
    Private Sub LicenzaVersioniRivenditori_Click(sender As Object, e As EventArgs) Handles LicenzaVersioniRivenditori.Click

        On Error Resume Next
        g_ChiamoLicenzaDaPrimoAvvio = True
        ' F_LicenzaVersioneRivenditori is the form's default instance. Closing it first avoids
        ' calling ShowDialog on a form that is already visible, which throws. On Error Resume Next
        ' also absorbs a failure from either call.
        F_LicenzaVersioneRivenditori.Close()
        F_LicenzaVersioneRivenditori.ShowDialog()

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Stores the entered VAT number in the PIvaUltimaAttivazione column of the configuration row
    ''' with Indice = 1. Errors are ignored, and a missing row simply updates nothing.
    ''' </summary>
    Public Sub ScriviUltimaPartitaIvaAttivata()
        On Error Resume Next
        Dim g_ScriviIVAUltimaAttivazione As New OleDb.OleDbCommand

        g_Comando = "UPDATE TabellaConfigurazioni SET "
        ' OleDb binds "?" placeholders by position, so the parameter name passed below does not
        ' have to match anything in the SQL.
        g_Comando = g_Comando & "PIvaUltimaAttivazione = ?" & " Where Indice = 1"
        g_ScriviIVAUltimaAttivazione.CommandText = g_Comando
        g_ScriviIVAUltimaAttivazione.Parameters.AddWithValue("@PIvaUltimaAttivazione", ConvertiInStringa(g_PartitaIvaInseritaInConfigurazioni))
        g_ScriviIVAUltimaAttivazione.Connection = ConnessioneDB
        g_ScriviIVAUltimaAttivazione.ExecuteNonQuery()
        g_ScriviIVAUltimaAttivazione.Dispose()

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns True only when all three counts are zero: articles other than ARTGEN, registry
    ''' entries other than CLIGEN, and documents with Indice &gt; 0. It stops with False at the
    ''' first non-zero count, so later queries run only while everything so far is empty. A NULL
    ''' count counts as empty. There is no error handler, so a failing query raises to the caller.
    ''' </summary>
    Public Function DatabaseinCloudVuoto() As Boolean
        Dim g_Comando_OleDb As New OleDb.OleDbCommand
        Dim g_TmpComando As String
        Dim g_DataReader1 As OleDb.OleDbDataReader
        Dim g_DataReader2 As OleDb.OleDbDataReader
        Dim g_DataReader3 As OleDb.OleDbDataReader

        Dim g_DatabaseinCloudVuoto As Boolean = False

        g_TmpComando = "Select count(*) as NumeroArticoli FROM TabellaArticoli where Codice <> 'ARTGEN' "
        g_Comando_OleDb.CommandText = g_TmpComando
        g_Comando_OleDb.Connection = ConnessioneDB
        ' The same command object is reused for all three queries. Each reader is closed before
        ' the next ExecuteReader because the connection cannot start another command while a
        ' reader is open on it.
        g_DataReader1 = g_Comando_OleDb.ExecuteReader()

        If g_DataReader1.HasRows Then
            g_DataReader1.Read()
            If Not Information.IsDBNull(g_DataReader1.Item("NumeroArticoli")) Then
                ' The cell is an Object, so this comparison is late-bound: a count of 0 makes the
                ' flag True, and any other number makes it False.
                If g_DataReader1.Item("NumeroArticoli") = 0 Then
                    g_DatabaseinCloudVuoto = True
                Else
                    g_DatabaseinCloudVuoto = False
                End If
            Else
                g_DatabaseinCloudVuoto = True
            End If
        End If

        g_DataReader1.Close()

        If g_DatabaseinCloudVuoto = False Then
            Return False
        End If

        g_TmpComando = "Select count(*) as NumeroAnagrafiche FROM TabellaAnagrafiche where Codice <> 'CLIGEN' "
        g_Comando_OleDb.CommandText = g_TmpComando
        g_Comando_OleDb.Connection = ConnessioneDB
        g_DataReader2 = g_Comando_OleDb.ExecuteReader()

        If g_DataReader2.HasRows Then
            g_DataReader2.Read()
            If Not Information.IsDBNull(g_DataReader2.Item("NumeroAnagrafiche")) Then
                If g_DataReader2.Item("NumeroAnagrafiche") = 0 Then
                    g_DatabaseinCloudVuoto = True
                Else
                    g_DatabaseinCloudVuoto = False
                End If
            Else
                g_DatabaseinCloudVuoto = True
            End If
        End If

        g_DataReader2.Close()

        If g_DatabaseinCloudVuoto = False Then
            Return False
        End If

        g_TmpComando = "Select count(*) as NumeroDocumenti FROM TabellaDocumenti where Indice > 0 "
        g_Comando_OleDb.CommandText = g_TmpComando
        g_Comando_OleDb.Connection = ConnessioneDB
        g_DataReader3 = g_Comando_OleDb.ExecuteReader()

        If g_DataReader3.HasRows Then
            g_DataReader3.Read()
            If Not Information.IsDBNull(g_DataReader3.Item("NumeroDocumenti")) Then
                If g_DataReader3.Item("NumeroDocumenti") = 0 Then
                    g_DatabaseinCloudVuoto = True
                Else
                    g_DatabaseinCloudVuoto = False
                End If
            Else
                g_DatabaseinCloudVuoto = True
            End If
        End If

        g_DataReader3.Close()

        Return g_DatabaseinCloudVuoto
    End Function

    ''' <summary>
    ''' Does nothing while a warehouse change is in progress (the flag is set by
    ''' Magazzino_SelectedIndexChanged), so the combos are not rebuilt under that handler. After
    ''' reloading the list it reads g_EsistenzaPiuMagazzini. With more than one warehouse the combo
    ''' is enabled at width 237; with one it is disabled, narrowed to 193 and the add-warehouse
    ''' image is shown.
    ''' </summary>
    Public Sub AggiornaSezionePerMultimagazzino()
        If NonEseguireActivatePerAzzeramentoArchivio Then Exit Sub

        CaricaMagazzini()

        If g_EsistenzaPiuMagazzini Then

            Magazzino.Enabled = True
            Magazzino.Width = 237
            LabelMagazzino.ForeColor = System.Drawing.Color.FromArgb(162, 162, 128)
            LineaMagazzino.BackColor = System.Drawing.Color.FromArgb(162, 162, 128)

            ImmagineAggiungiMagazzino.Visible = False

        Else

            Magazzino.Width = 193
            Magazzino.Enabled = False

            ImmagineAggiungiMagazzino.Visible = True
            LabelMagazzino.ForeColor = Color.DarkGray
            LineaMagazzino.BackColor = Color.WhiteSmoke

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds both combos from VMagazzini and selects the stored default warehouse, or falls back
    ''' to code "01". The suppression flag is raised first because clearing the combos and setting
    ''' their text can fire SelectedIndexChanged, which would otherwise ask the user to confirm a
    ''' change. Errors are skipped statement by statement.
    ''' </summary>
    Public Sub CaricaMagazzini()

        On Error Resume Next

        NonEseguireSelectedIndexChangedMagazzino = True

        Dim g_CodiceMagazzinoPredefinito As String
        Dim g_IndiceTabella As Integer
        Dim g_TmpMagazzinoPredefinito As String
        Dim g_SalvaMagazzino1 As String
        Dim g_TrovatoMagazzinoDefault As Boolean = False

        ' Where the default is stored: for a cloud archive on local SQL, the settings file under
        ' AppData\Sollerix in the local database's section. For a cloud archive, the same file in
        ' the cloud database's section. Otherwise, Configurazioni.ini in the database folder,
        ' section "Configurazioni". Reads and writes must use the same choice.
        If g_ArchivioinCloud Then

            If g_ArchivioSQLLocale Then

                g_TmpMagazzinoPredefinito = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "MagazzinoPredefinito", "", False)
                g_CodiceMagazzinoPredefinito = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "CodiceMagazzinoPredefinito", "", False)

            Else

                g_TmpMagazzinoPredefinito = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "MagazzinoPredefinito", "", False)
                g_CodiceMagazzinoPredefinito = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "CodiceMagazzinoPredefinito", "", False)

            End If

        Else

            g_TmpMagazzinoPredefinito = LeggiSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "", False)
            g_CodiceMagazzinoPredefinito = LeggiSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "", False)

        End If

        ' Keeps the description of the row whose code is "01", used as the fallback default below.
        g_SalvaMagazzino1 = ""

        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()

        Magazzino.Text = ""
        Magazzino.Items.Clear()

        ' An empty table leaves both combos empty and the g_CodiceMagazzino and
        ' g_DescrizioneMagazzino globals as they were.
        If VMagazzini(1, 1) = "" Then
            Exit Sub
        End If

        ' CodiceMagazzino and Magazzino get one item per row in the same order, so an index in one
        ' combo names the same warehouse in the other. The selection handler relies on that.
        For g_IndiceTabella = 1 To 99
            If VMagazzini(g_IndiceTabella, 1) = "" Then
                Exit For
            Else
                If VMagazzini(g_IndiceTabella, 1) = "01" Then
                    g_SalvaMagazzino1 = VMagazzini(g_IndiceTabella, 2)
                End If
                CodiceMagazzino.Items.Add(VMagazzini(g_IndiceTabella, 1))
                Magazzino.Items.Add(VMagazzini(g_IndiceTabella, 2))

                ' The stored default is matched by description only, with an exact, case-sensitive
                ' comparison; the stored code is not checked here.
                If g_TmpMagazzinoPredefinito = VMagazzini(g_IndiceTabella, 2) Then
                    g_TrovatoMagazzinoDefault = True
                End If
            End If
        Next

        ' When found, both texts are read again from the same location, so the combos show the
        ' stored code and description exactly as saved.
        If g_TrovatoMagazzinoDefault Then

            If g_ArchivioinCloud Then

                If g_ArchivioSQLLocale Then
                    CodiceMagazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "CodiceMagazzinoPredefinito", "", False)
                    Magazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "MagazzinoPredefinito", "", False)
                Else
                    CodiceMagazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "CodiceMagazzinoPredefinito", "", False)
                    Magazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "MagazzinoPredefinito", "", False)
                End If

            Else

                CodiceMagazzino.Text = LeggiSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "", False)
                Magazzino.Text = LeggiSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "", False)

            End If

        Else

            ' The fallback default is the "01" row. For example, a stored "Deposito Nord" no
            ' longer in a table of 01 "Sede" and 02 "Filiale" gives "01" / "Sede", which is then
            ' written back as the new default. Without a "01" row the description is empty, and
            ' SalvaMagazzinoUtilizzato writes nothing but still logs.
            CodiceMagazzino.Text = "01"
            Magazzino.Text = g_SalvaMagazzino1
            SalvaMagazzinoUtilizzato()

        End If

        ' Only code and description are set here. The address fields are filled by
        ' ValorizzaVariabiliMagazzino.
        g_CodiceMagazzino = CodiceMagazzino.Text
        g_DescrizioneMagazzino = Magazzino.Text

        NonEseguireSelectedIndexChangedMagazzino = False

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills the eleven warehouse globals from the VMagazzini row whose code matches the argument,
    ''' ignoring case, so "a1" finds "A1". With the connection closed it returns before clearing,
    ''' leaving the globals as they were. Otherwise all are cleared first, so an unknown code leaves
    ''' every field empty.
    ''' </summary>
    Public Sub ValorizzaVariabiliMagazzino(CodiceMagazzinoTMP As String)
        Dim g_Comando_OleDb As New OleDb.OleDbCommand

        If ConnessioneDB.State = ConnectionState.Closed Then Exit Sub

        g_CodiceMagazzino = ""
        g_DescrizioneMagazzino = ""
        g_DenominazioneMagazzino = ""
        g_IndirizzoMagazzino = ""
        g_CapMagazzino = ""
        g_ComuneMagazzino = ""
        g_ProvinciaMagazzino = ""
        g_NazioneMagazzino = ""
        g_Riga1Magazzino = ""
        g_Riga2Magazzino = ""
        g_Riga3Magazzino = ""

        'Cerco il magazzino nella struttura
        Dim g_NumRiga As Integer
        ' The search ends at the first empty code or at the first match, so a duplicate code later
        ' in the table is never used.
        For g_NumRiga = 1 To 99
            If VMagazzini(g_NumRiga, 1) <> "" Then
                If UCase(VMagazzini(g_NumRiga, 1)) = UCase(ConvertiInStringa(CodiceMagazzinoTMP)) Then
                    g_CodiceMagazzino = VMagazzini(g_NumRiga, 1)
                    g_DescrizioneMagazzino = VMagazzini(g_NumRiga, 2)
                    g_DenominazioneMagazzino = VMagazzini(g_NumRiga, 3)
                    g_IndirizzoMagazzino = VMagazzini(g_NumRiga, 4)
                    g_CapMagazzino = VMagazzini(g_NumRiga, 5)
                    g_ComuneMagazzino = VMagazzini(g_NumRiga, 6)
                    g_ProvinciaMagazzino = VMagazzini(g_NumRiga, 7)
                    g_NazioneMagazzino = VMagazzini(g_NumRiga, 8)
                    g_Riga1Magazzino = VMagazzini(g_NumRiga, 9)
                    g_Riga2Magazzino = VMagazzini(g_NumRiga, 10)
                    g_Riga3Magazzino = VMagazzini(g_NumRiga, 11)
                    Exit For
                End If
            Else
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the current code and description to the same ini location CaricaMagazzini reads from,
    ''' and only when a description is selected. The log entry is written whenever logging is
    ''' enabled, even if nothing was saved. Errors are ignored.
    ''' </summary>
    Public Sub SalvaMagazzinoUtilizzato()
        On Error Resume Next
        If Magazzino.Text <> "" Then

            If g_ArchivioinCloud Then

                If g_ArchivioSQLLocale Then
                    ScriviSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "CodiceMagazzinoPredefinito", CodiceMagazzino.Text, False)
                    ScriviSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "MagazzinoPredefinito", Magazzino.Text, False)
                Else
                    ScriviSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "CodiceMagazzinoPredefinito", CodiceMagazzino.Text, False)
                    ScriviSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "MagazzinoPredefinito", Magazzino.Text, False)
                End If
            Else
                ScriviSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", CodiceMagazzino.Text, False)
                ScriviSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", Magazzino.Text, False)
            End If
        End If

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Now(), "Modifica magazzino di default (" & CodiceMagazzino.Text & " - " & Magazzino.Text & ")", False)

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Puts both combos back to the stored default, used when the user declines a new selection.
    ''' Nothing is restored when the description combo is empty. Callers raise
    ''' NonEseguireSelectedIndexChangedMagazzino around it, since setting the text can fire the
    ''' selection handler.
    ''' </summary>
    Public Sub CaricaMagazzinoUtilizzato()
        On Error Resume Next
        If Magazzino.Text <> "" Then

            If g_ArchivioinCloud Then

                If g_ArchivioSQLLocale Then
                    CodiceMagazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "CodiceMagazzinoPredefinito", "", False)
                    Magazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDatabaseSQLLocale, "MagazzinoPredefinito", "", False)
                Else
                    CodiceMagazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "CodiceMagazzinoPredefinito", "", False)
                    Magazzino.Text = LeggiSuIni(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Sollerix\" & g_FileConfigurazioni, g_NomeDataBaseinCloud, "MagazzinoPredefinito", "", False)
                End If
            Else
                CodiceMagazzino.Text = LeggiSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "CodiceMagazzinoPredefinito", "", False)
                Magazzino.Text = LeggiSuIni(g_DBPercorso & "\" & g_DBNome & "\Configurazioni.ini", "Configurazioni", "MagazzinoPredefinito", "", False)
            End If
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Asks whether the chosen warehouse becomes the default. The archive-reset flag stays set for
    ''' the whole handler so that AggiornaSezionePerMultimagazzino does not rebuild the combos while
    ''' the message box is open or the form is redrawn.
    ''' </summary>
    Private Sub Magazzino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Magazzino.SelectedIndexChanged

        If NonEseguireSelectedIndexChangedMagazzino Then Exit Sub

        NonEseguireActivatePerAzzeramentoArchivio = True

        If MsgBox("Impostare " & Chr(34) & Magazzino.Text & Chr(34) & " come posizione di lavoro predefinita?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The code is taken from CodiceMagazzino at the same index as the chosen description,
            ' which holds because CaricaMagazzini fills both combos in parallel.
            CodiceMagazzino.Text = CodiceMagazzino.Items.Item(Magazzino.SelectedIndex)
            SalvaMagazzinoUtilizzato()
            ValorizzaVariabiliMagazzino(CodiceMagazzino.Text)
        Else
            NonEseguireSelectedIndexChangedMagazzino = True
            CaricaMagazzinoUtilizzato()
            NonEseguireSelectedIndexChangedMagazzino = False
        End If

        ' Runs on both paths. After Yes it repeats the call above; after No it reloads the globals
        ' for the restored code. DisegnaForm and InserisciArticoliSottoScorta then run with the
        ' updated globals.
        ValorizzaVariabiliMagazzino(CodiceMagazzino.Text)

        Call DisegnaForm()

        InserisciArticoliSottoScorta()

        NonEseguireActivatePerAzzeramentoArchivio = False
    End Sub

    ''' <summary>
    ''' Builds the two-column grid once. Since it returns as soon as columns exist, later calls do
    ''' not refresh the values, for example after the user or database changes.
    ''' </summary>
    Public Sub CompilaGrigliaInfoSoftware()
        If GrigliaInfoSoftware.ColumnCount > 0 Then Exit Sub

        Dim g_Colonna0 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        g_Colonna0.HeaderText = " "
        g_Colonna0.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        g_Colonna0.Width = 62
        Dim g_Colonna1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        g_Colonna1.HeaderText = " "
        g_Colonna1.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        g_Colonna1.Width = 178

        GrigliaInfoSoftware.Columns.Insert(0, g_Colonna0)
        GrigliaInfoSoftware.Columns.Insert(1, g_Colonna1)

        GrigliaInfoSoftware.Columns.Item(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaInfoSoftware.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable

        GrigliaInfoSoftware.RowCount = 3

        GrigliaInfoSoftware.Rows(0).Cells(0).Value = "Release"
        GrigliaInfoSoftware.Rows(1).Cells(0).Value = "Utente"
        GrigliaInfoSoftware.Rows(2).Cells(0).Value = "Database"

        GrigliaInfoSoftware.Rows(0).Cells(1).Value = g_Versione
        GrigliaInfoSoftware.Rows(1).Cells(1).Value = g_Utente

        ' Only the three listed database types fill the third row; any other value leaves it
        ' empty. For Access only the file name without extension is shown, so "Archivio.mdb"
        ' becomes "Archivio".
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                GrigliaInfoSoftware.Rows(2).Cells(1).Value = Path.GetFileNameWithoutExtension(g_DBNome)
            Case "SQLServerLocale"
                GrigliaInfoSoftware.Rows(2).Cells(1).Value = "SQL Server locale (" & g_NomeIstanzaSQLServerLocale & ")"
            Case "inCloud"
                GrigliaInfoSoftware.Rows(2).Cells(1).Value = "" & Chr(34) & "inCloud" & Chr(34) & " attivo fino al " & g_ScadenzaAccessoCloud & ""
        End Select

        ' Clears the default current-cell highlight so that no row looks selected when the grid is
        ' first shown.
        GrigliaInfoSoftware.ClearSelection()

    End Sub

    ''' <summary>
    ''' The reseller editions adapt the main window to their licensed version. This edition has no
    ''' such versions: the only calls sit inside If False in VersioneSoftwareRivenditore_SelectedIndexChanged.
    ''' </summary>
    Private Sub ImpostaFormWinvoiceInBaseAllaVersione()
    End Sub

    Private Sub ImpostaFormXBillInBaseAllaVersione()
    End Sub

End Class
