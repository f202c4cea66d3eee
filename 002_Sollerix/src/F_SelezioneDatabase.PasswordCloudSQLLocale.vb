Imports System.Data.OleDb

Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    'SUB & FUNCTION CONTROLLO ACCESSI DA EFFETTUARSI NELLA SELEZIONE DATABASE
    Private Sub OttieniCloudCode_Click(sender As Object, e As EventArgs) Handles OttieniCloudCode.Click
        ' Any error in this handler, such as a failed Process.Start, is ignored and execution
        ' continues with the next line.
        On Error Resume Next
        ' The caption decides the action. Only the exact text "» Rinnova" opens a renewal page,
        ' and any other caption shows F_InformazioniCloud instead.
        If OttieniCloudCode.Text = "» Rinnova" Then
            ' With g_DatabaseInCloudTEST set, the renewal page is addressed by g_PartitaIvaCloud.
            ' Otherwise it is addressed by the code typed in CloudCode.
            If g_DatabaseInCloudTEST = True Then
                ' A non-empty result from ChromeInstallato is used as the program that opens the
                ' address. An empty result passes the address alone to Process.Start, which leaves
                ' the choice to the system's default handler.
                If ChromeInstallato() <> "" Then
                    Process.Start(ChromeInstallato(), "https://www.vendor.example/acquisto/index/piva/" & g_PartitaIvaCloud & "/cod/SollerixCloud")
                Else
                    Process.Start("https://www.vendor.example/acquisto/index/piva/" & g_PartitaIvaCloud & "/cod/SollerixCloud")
                End If
            Else
                If ChromeInstallato() <> "" Then
                    Process.Start(ChromeInstallato(), "https://www.vendor.example/acquisto/index/attivazione/" & CloudCode.Text & "/cod/SollerixCloud")
                Else
                    Process.Start("https://www.vendor.example/acquisto/index/attivazione/" & CloudCode.Text & "/cod/SollerixCloud")
                End If
            End If
        Else
            ' Any caption other than the renewal text, including an empty one, takes this branch.
            F_InformazioniCloud.Show()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The change is a three-prompt sequence: the current password is checked against the server,
    ''' then the new one is typed and then repeated. An empty answer at any prompt cancels without a
    ''' message.
    ''' </summary>
    Private Sub SbloccaPasswordCloud_Click(sender As Object, e As EventArgs) Handles SbloccaPasswordCloud.Click
        Dim ConfermaPasswordCloud As String
        Dim ControlloPasswordCloud As String
        Dim PasswordCloudTMP As String

        ' The field must be locked and hold a password. An enabled or empty field means nothing is
        ' stored to change, so the handler returns at once.
        If PasswordAccessoCloud.Enabled = True Or PasswordAccessoCloud.Text = "" Then
            Exit Sub
        End If

        PasswordCloudTMP = InputBox("Inserire la password di accesso al database inCloud per poterla modificare:", "Password Cloud")
        ' Whitespace-only input counts as a cancel. The trimmed value is what gets verified and
        ' later passed as the old password.
        If Trim(PasswordCloudTMP) = "" Then
            Exit Sub
        End If

        ' The wait cursor covers the verification round trip. Both branches restore the default
        ' cursor before any prompt or message appears.
        Me.Cursor = Cursors.WaitCursor
        If PasswordCloudCorretta(Trim(CloudCode.Text), Trim(PasswordCloudTMP)) = True Then
            Me.Cursor = Cursors.Default
            ControlloPasswordCloud = Trim(InputBox("Impostare la password di accesso al database inCloud:", "Password Cloud"))
            If ControlloPasswordCloud = "" Then
                Exit Sub
            End If
            ' Length is counted after trimming, and both bounds are inclusive. For example, "
            ' abc1234 " trims to 7 characters and is refused, while "abcd1234" has 8 and passes.
            If Trim(ControlloPasswordCloud).Length < 8 Or Trim(ControlloPasswordCloud).Length > 16 Then
                MsgBox("Attenzione la lunghezza della password dev'esser compresa tra 8 e 16 caratteri!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ConfermaPasswordCloud = Trim(InputBox("Ripetere la password di accesso al database inCloud:", "Password Cloud"))
            If ConfermaPasswordCloud = "" Then
                Exit Sub
            End If
            ' Both entries were trimmed the same way, so only a difference in their inner text
            ' stops the change here.
            If ControlloPasswordCloud <> ConfermaPasswordCloud Then
                MsgBox("Attenzione le password inserite non corrispondono!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            ' SalvaPasswordCloudSuServer receives the trimmed code, the verified old password and
            ' the new one. No result from it is read before the field below is updated.
            SalvaPasswordCloudSuServer(Trim(CloudCode.Text), Trim(PasswordCloudTMP), ControlloPasswordCloud)
            PasswordAccessoCloud.Text = ControlloPasswordCloud
            ' The field was already disabled on entry, so EnabledChanged does not fire here.
            ' Setting the text just above, with the field still locked, kept the unlock button
            ' visible through PasswordAccessoCloud_TextChanged.
            PasswordAccessoCloud.Enabled = False
            Me.Cursor = Cursors.Default
            MsgBox("Password modificata con successo!", MsgBoxStyle.Information)
            ' DoEvents lets pending paint and input messages run after the message box closes and
            ' before Timer1 starts.
            Application.DoEvents()
            Timer1.Start()
        Else
            Me.Cursor = Cursors.Default
            MsgBox("Password errata!", MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each placeholder label sits over its empty text box. Clicking the label hides it and moves
    ''' focus to the box, whose GotFocus handler keeps the label hidden.
    ''' </summary>
    Private Sub LabelPasswordCloud_Click(sender As Object, e As EventArgs) Handles LabelPasswordCloud.Click
        LabelPasswordCloud.Visible = False
        PasswordAccessoCloud.Focus()
    End Sub

    Private Sub CloudCode_LostFocus(sender As Object, e As EventArgs) Handles CloudCode.LostFocus
        If CloudCode.Text = "" Then
            LabelCloudCode.Visible = True
        Else
            LabelCloudCode.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The placeholder shows only when the box is empty and not focused. Clearing the box from code
    ''' while focus is elsewhere therefore brings the hint back.
    ''' </summary>
    Private Sub CloudCode_TextChanged(sender As Object, e As EventArgs) Handles CloudCode.TextChanged
        If CloudCode.Text = "" And CloudCode.Focused = False Then
            LabelCloudCode.Visible = True
        Else
            LabelCloudCode.Visible = False
        End If
        ' Clearing the code shows OttieniCloudCode again. A non-empty code never hides the button
        ' in this handler.
        If CloudCode.Text = "" Then
            OttieniCloudCode.Visible = True
        End If

        ' Any edit to the code discards what was loaded for the previous one. The password is
        ' emptied first, while the field may still be locked, so the unlock button is hidden
        ' because the text is empty.
        PulisciCampiDatiCloud()
        PasswordAccessoCloud.Text = ""
        ' If the field was locked, enabling it raises PasswordAccessoCloud_EnabledChanged. That
        ' handler shows password recovery and hides ManutenzioneArchiviToolStripMenuItem.
        PasswordAccessoCloud.Enabled = True
    End Sub

    Private Sub CloudCode_GotFocus(sender As Object, e As EventArgs) Handles CloudCode.GotFocus
        LabelCloudCode.Visible = False
    End Sub

    Private Sub PasswordAccessoCloud_LostFocus(sender As Object, e As EventArgs) Handles PasswordAccessoCloud.LostFocus
        If PasswordAccessoCloud.Text = "" Then
            LabelPasswordCloud.Visible = True
        Else
            LabelPasswordCloud.Visible = False
        End If
    End Sub

    Private Sub PasswordAccessoCloud_TextChanged(sender As Object, e As EventArgs) Handles PasswordAccessoCloud.TextChanged
        If PasswordAccessoCloud.Text = "" And PasswordAccessoCloud.Focused = False Then
            LabelPasswordCloud.Visible = True
        Else
            LabelPasswordCloud.Visible = False
        End If

        ' The unlock button appears only for a locked field that holds a password, which is the
        ' same state SbloccaPasswordCloud_Click requires before it does anything.
        If Not PasswordAccessoCloud.Text = "" And PasswordAccessoCloud.Enabled = False Then
            SbloccaPasswordCloud.Visible = True
        Else
            SbloccaPasswordCloud.Visible = False
        End If
    End Sub

    Private Sub PasswordAccessoCloud_GotFocus(sender As Object, e As EventArgs) Handles PasswordAccessoCloud.GotFocus
        LabelPasswordCloud.Visible = False
    End Sub

    ''' <summary>
    ''' The two states mirror each other: locked shows unlock and hides recovery, and unlocked does
    ''' the reverse. Unlocking also hides the maintenance menu, which this handler never shows
    ''' again.
    ''' </summary>
    Private Sub PasswordAccessoCloud_EnabledChanged(sender As Object, e As EventArgs) Handles PasswordAccessoCloud.EnabledChanged
        If PasswordAccessoCloud.Enabled = False Then
            RecuperoPasswordCloudToolStripMenuItem.Visible = False
            SbloccaPasswordCloud.Enabled = True
        Else
            RecuperoPasswordCloudToolStripMenuItem.Visible = True
            ManutenzioneArchiviToolStripMenuItem.Visible = False
            SbloccaPasswordCloud.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Stopping the timer first makes it fire only once per Start. CancelAsync only signals
    ''' cancellation, and the worker is then disposed before the test form is closed.
    ''' </summary>
    Private Sub TimerChiudiFormTestConnessioneSQL_Tick(sender As Object, e As EventArgs) Handles TimerChiudiFormTestConnessioneSQL.Tick
        Me.TimerChiudiFormTestConnessioneSQL.Stop()

        Me.BackgroundWorker1.CancelAsync()
        Me.BackgroundWorker1.Dispose()
        Application.DoEvents()

        F_TestConnessioneSQL.Close()
        ' TestConnessioneTMP is set only after F_TestConnessioneSQL.Close has been called.
        TestConnessioneTMP = True
    End Sub

    ''' <summary>
    ''' The worker's only job is to show F_TestConnessioneSQL. The form is closed again by
    ''' TimerChiudiFormTestConnessioneSQL_Tick.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        F_TestConnessioneSQL.Show()
    End Sub

    Private Sub RecuperoPasswordCloudToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecuperoPasswordCloudToolStripMenuItem.Click
        ' Any runtime error jumps to the label at the end, which shows Err.Description.
        On Error GoTo ERR_RecuperoPasswordCloud

        'RECUPERO PASSWORD CLOUD CODE...

        If Trim(CloudCode.Text) = "" Then
            MsgBox("Nessun Cloud Code inserito!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' ControllaCloudCode reports its verdict through g_CloudCodeNonCorretto, which is read
        ' right after the call. A code judged wrong ends the handler with no further message.
        ControllaCloudCode(Trim(CloudCode.Text))

        If g_CloudCodeNonCorretto = False Then
            ' A recent earlier request blocks a new one. The request time is written by
            ' ScriviDataEOraRichiestaPassword only after the user confirms, so declining leaves no
            ' record.
            If PasswordCloudCodeRichiestaDaMenoDiTrentaMinuti() Then
                MsgBox("La procedura per il recupero della password è già stata effettuata, riprovare più tardi!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If MsgBox("Richiedere la password associata al Cloud Code corrente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' Navigate starts the request and returns. The confirmation message below neither
                ' waits for nor reads the service's response.
                WebBrowser1.Navigate("https://www.vendor.example/services/recuperopassword/c/" & Trim(CloudCode.Text))
                Application.DoEvents()
                ScriviDataEOraRichiestaPassword()
                ' When g_EmailAssociataCloudCode is non-blank, the message names that address.
                ' Otherwise it refers to the address given at purchase.
                If Trim(g_EmailAssociataCloudCode) <> "" Then
                    MsgBox("Una mail contenente la password di accesso al database inCloud è stata inviata all'indirizzo email: " & g_EmailAssociataCloudCode, MsgBoxStyle.Information)
                Else
                    MsgBox("Una mail contenente la password di accesso al database inCloud è stata inviata all'indirizzo email fornito in fase di acquisto.", MsgBoxStyle.Information)
                End If
            End If
        End If
        On Error GoTo 0
        ' Exit Sub keeps the normal path from falling through into the error label.
        Exit Sub

ERR_RecuperoPasswordCloud:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Returns True, after showing why, when access must be refused: either the server at
    ''' IPServerSQL is flagged for maintenance, or the login built from the code is listed as
    ''' blocked. Otherwise it ends without a Return and yields False, the Boolean default.
    ''' </summary>
    Public Function AccessoNegatoCloud(ByVal CloudCodeTMP As String) As Boolean
        Dim Causablocco As String
        Dim LoginCloud As String
        Dim Comando As New OleDbCommand
        Dim Cn As New OleDbConnection
        Dim Dr As OleDbDataReader

        ' The lookup always goes to IPServerPrincipaleSQL, even though the maintenance flag read
        ' is the one for IPServerSQL. Open is outside the Try, so a failed connection raises to
        ' the caller.
        Cn.ConnectionString = "provider=sqloledb;Data Source=" & IPServerPrincipaleSQL & ";Initial Catalog=DBUtenti;User Id=<DB_USER>;Password=<DB_PASSWORD>;"
        Cn.Open()
        Try

        'MANUTENZIONE (QUESTA VERIFICA VIENE SEMPRE FATTA CONSULTANDO IL DATABASE PRINCIPALE ED IN BASE AL VALORE RISCONTRATO SI CONSENTE O NO L'ACCESSO SUL DATABASE CORRETTO)
        g_Comando = "Select InManutenzione FROM Server WHERE IP = ?"
        ' OleDb binds "?" placeholders by position, so the parameter names are labels only.
        ' Parameters.Clear below is needed because the same command is reused for the second
        ' query.
        Comando.CommandText = g_Comando
        Comando.Connection = Cn
        Comando.Parameters.AddWithValue("@IP", IPServerSQL)
        Dim Dr2 As OleDbDataReader = Comando.ExecuteReader
        If Dr2.HasRows = True Then
            Dr2.Read()
            If IsDBNull(Dr2("InManutenzione")) = False Then
                ' Only the first row is read. A NULL flag, or any value other than 1, lets the
                ' check go on to the blocked-users lookup.
                If Dr2("InManutenzione") = 1 Then
                    MsgBox("ATTENZIONE, server in manutenzione!" & Chr(13) & "Riprovare più tardi...", MsgBoxStyle.Exclamation)
                    Dr2.Close()
                    Cn.Close()
                    Return True
                End If
            End If
        End If
        Dr2.Close()
        Comando.Parameters.Clear()

        ' The selector is the literal "Sollerix", so the prefix is always "WFLG_" and the other
        ' cases never match.
        Select Case "Sollerix"
            Case Is = "Sollerix"
                LoginCloud = "WFLG_" & ConvertiInStringa(CloudCodeTMP)
            Case Is = "Winvoice"
                LoginCloud = "WILG_" & ConvertiInStringa(CloudCodeTMP)
            Case Is = "XBill"
                LoginCloud = "XBLG_" & ConvertiInStringa(CloudCodeTMP)
            Case Else
                LoginCloud = "WFLG_" & ConvertiInStringa(CloudCodeTMP)
        End Select
        g_Comando = "Select CausaBlocco FROM UtentiBloccati WHERE WF_Login = ?"
        Comando.CommandText = g_Comando
        Comando.Connection = Cn
        Comando.Parameters.AddWithValue("@WF_Login", LoginCloud)
        Dr = Comando.ExecuteReader
        ' A listed login is refused even when its cause is NULL or empty. The cause text only adds
        ' detail to the message.
        Causablocco = ""
        If Dr.HasRows = True Then
            Dr.Read()
            If IsDBNull(Dr("CausaBlocco")) = False Then
                If Dr("CausaBlocco") <> "" Then
                    Causablocco = Dr("CausaBlocco")
                End If
            End If
            If Causablocco <> "" Then
                MsgBox("ATTENZIONE, accesso negato:" & Chr(13) & Causablocco, MsgBoxStyle.Exclamation)
            Else
                MsgBox("ATTENZIONE, accesso negato!", MsgBoxStyle.Exclamation)
            End If
            Dr.Close()
            Cn.Close()
            Return True
        End If

        Dr.Close()
        Cn.Close()
        Finally
            ' Close runs again in Finally on every path, including the early Returns. Closing an
            ' OleDbConnection that is already closed is allowed.
            Cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' The connect link text is cleared only for the exact status "CONNESSO". Any other text,
    ''' including an empty one, offers the connection again.
    ''' </summary>
    Private Sub StatoDataBaseInCloud_TextChanged(sender As Object, e As EventArgs) Handles StatoDataBaseInCloud.TextChanged
        If StatoDataBaseInCloud.Text = "CONNESSO" Then
            Connetti.Text = ""
        Else
            Connetti.Text = "Effettua connessione ..."
        End If
    End Sub
    'FINE SUB & FUNCTION CONTROLLO ACCESSI DA EFFETTUARSI NELLA SELEZIONE DATABASE

    'GESTIONE DATI CONNESSIONE SQL SERVER LOCALE
    Sub ResetDisconnettiSQLServerLocale()
        ' Every connection field's TextChanged calls this, so editing any value drops an earlier
        ' "CONNESSO" state and the connection must be tested again.
        StatoDataBaseSQLLocale.Text = ""
        ConnettiSQLLocale.Text = "Effettua connessione ..."
        ConnettiSQLLocale.Enabled = True
    End Sub

    Private Sub LabelIndirizzoSQLLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelIndirizzoSQLLocale.Click
        LabelIndirizzoSQLLocale.Visible = False
        IndirizzoSQLLocale.Focus()
    End Sub

    ''' <summary>
    ''' The address box follows the same placeholder rule as the cloud fields, and every edit also
    ''' resets the local connection state.
    ''' </summary>
    Private Sub IndirizzoSQLLocale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndirizzoSQLLocale.TextChanged
        If IndirizzoSQLLocale.Text = "" And IndirizzoSQLLocale.Focused = False Then
            LabelIndirizzoSQLLocale.Visible = True
        Else
            LabelIndirizzoSQLLocale.Visible = False
        End If
        ResetDisconnettiSQLServerLocale()
    End Sub

    Private Sub IndirizzoSQLLocale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndirizzoSQLLocale.GotFocus
        LabelIndirizzoSQLLocale.Visible = False
    End Sub

    Private Sub IndirizzoSQLLocale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndirizzoSQLLocale.LostFocus
        If IndirizzoSQLLocale.Text = "" Then
            LabelIndirizzoSQLLocale.Visible = True
        Else
            LabelIndirizzoSQLLocale.Visible = False
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub LabelPortaSQLLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPortaSQLLocale.Click
        LabelPortaSQLLocale.Visible = False
        PortaSQLLocale.Focus()
    End Sub

    ''' <summary>
    ''' The port, user, password and database-name boxes repeat the address pattern: each has a
    ''' placeholder label, and each edit calls ResetDisconnettiSQLServerLocale.
    ''' </summary>
    Private Sub PortaSQLLocale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortaSQLLocale.TextChanged
        If PortaSQLLocale.Text = "" And PortaSQLLocale.Focused = False Then
            LabelPortaSQLLocale.Visible = True
        Else
            LabelPortaSQLLocale.Visible = False
        End If
        ResetDisconnettiSQLServerLocale()
    End Sub

    Private Sub PortaSQLLocale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortaSQLLocale.GotFocus
        LabelPortaSQLLocale.Visible = False
    End Sub

    Private Sub PortaSQLLocale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortaSQLLocale.LostFocus
        If PortaSQLLocale.Text = "" Then
            LabelPortaSQLLocale.Visible = True
        Else
            LabelPortaSQLLocale.Visible = False
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub LabelUtenteSQLLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelUtenteSQLLocale.Click
        LabelUtenteSQLLocale.Visible = False
        UtenteSQLLocale.Focus()
    End Sub

    Private Sub UtenteSQLLocale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtenteSQLLocale.TextChanged
        If UtenteSQLLocale.Text = "" And UtenteSQLLocale.Focused = False Then
            LabelUtenteSQLLocale.Visible = True
        Else
            LabelUtenteSQLLocale.Visible = False
        End If
        ResetDisconnettiSQLServerLocale()
    End Sub

    Private Sub UtenteSQLLocale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtenteSQLLocale.GotFocus
        LabelUtenteSQLLocale.Visible = False
    End Sub

    Private Sub UtenteSQLLocale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtenteSQLLocale.LostFocus
        If UtenteSQLLocale.Text = "" Then
            LabelUtenteSQLLocale.Visible = True
        Else
            LabelUtenteSQLLocale.Visible = False
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub LabelPasswordSQLLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPasswordSQLLocale.Click
        LabelPasswordSQLLocale.Visible = False
        PasswordSQLLocale.Focus()
    End Sub

    Private Sub PasswordSQLLocale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordSQLLocale.TextChanged
        If PasswordSQLLocale.Text = "" And PasswordSQLLocale.Focused = False Then
            LabelPasswordSQLLocale.Visible = True
        Else
            LabelPasswordSQLLocale.Visible = False
        End If
        ResetDisconnettiSQLServerLocale()
    End Sub

    Private Sub PasswordSQLLocale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordSQLLocale.GotFocus
        LabelPasswordSQLLocale.Visible = False
    End Sub

    Private Sub PasswordSQLLocale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordSQLLocale.LostFocus
        If PasswordSQLLocale.Text = "" Then
            LabelPasswordSQLLocale.Visible = True
        Else
            LabelPasswordSQLLocale.Visible = False
        End If
    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub LabelNomeDatabaseSQLLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNomeDatabaseSQLLocale.Click
        LabelNomeDatabaseSQLLocale.Visible = False
        NomeDatabaseSQLLocale.Focus()
    End Sub

    Private Sub NomeDatabaseSQLLocale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NomeDatabaseSQLLocale.TextChanged
        If NomeDatabaseSQLLocale.Text = "" And NomeDatabaseSQLLocale.Focused = False Then
            LabelNomeDatabaseSQLLocale.Visible = True
        Else
            LabelNomeDatabaseSQLLocale.Visible = False
        End If
        ResetDisconnettiSQLServerLocale()
    End Sub

    Private Sub NomeDatabaseSQLLocale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NomeDatabaseSQLLocale.GotFocus
        LabelNomeDatabaseSQLLocale.Visible = False
    End Sub

    Private Sub NomeDatabaseSQLLocale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NomeDatabaseSQLLocale.LostFocus
        If NomeDatabaseSQLLocale.Text = "" Then
            LabelNomeDatabaseSQLLocale.Visible = True
        Else
            LabelNomeDatabaseSQLLocale.Visible = False
        End If
    End Sub
    '----------------------------------------------------

    Public Sub VerificaConnessioneSQLLocale()
        ' Errors jump to the label at the end. This includes errors from
        ' VerificaEsistenzaTabelleInDBSQLServerLocale, which has no handler of its own, so they
        ' surface as a "DISCONNESSO" status.
        On Error GoTo ERR_VerificaConnessioneSQLLocale

        Dim Cn As New OleDbConnection
        Dim Comando As New OleDbCommand

        Me.Cursor = Cursors.WaitCursor
        ' The button and CommandAccedi are disabled and the status is set before Open. Refresh
        ' repaints now because Open blocks the UI thread until it connects or fails.
        ConnettiSQLLocale.Enabled = False
        StatoDataBaseSQLLocale.Text = "CONNESSIONE IN CORSO"
        StatoDataBaseSQLLocale.ForeColor = Color.DimGray
        CommandAccedi.Enabled = False
        Refresh()

        ' The port is joined to the address with a comma, so address "srv" and port "1433" give
        ' "Data Source=srv,1433". The untrimmed box values are used here, while trimmed values are
        ' what gets saved.
        Cn.ConnectionString = "provider=sqloledb;Data Source=" & IndirizzoSQLLocale.Text & "," & PortaSQLLocale.Text & ";Initial Catalog=" & NomeDatabaseSQLLocale.Text & ";User Id=" & UtenteSQLLocale.Text & ";Password=" & PasswordSQLLocale.Text & ";"
        Cn.Open()

        Me.Cursor = Cursors.Default
        ConnettiSQLLocale.Enabled = True

        If Cn.State = ConnectionState.Open Then

            ' Each helper opens its own connection from the same five fields. A database with no
            ' tables is reported as connected, while one that has tables must also pass
            ' ControllaCorrettezzaDatabaseSQLServerLocale.
            If VerificaEsistenzaTabelleInDBSQLServerLocale() = True Then

                If ControllaCorrettezzaDatabaseSQLServerLocale() = False Then
                    ' This status starts with "DISCONNESSO", so the block below treats it as not
                    ' connected even though CommandAccedi is left enabled.
                    StatoDataBaseSQLLocale.Text = "DISCONNESSO - (Database non corretto)"
                    CommandAccedi.Enabled = True
                Else
                    StatoDataBaseSQLLocale.Text = "CONNESSO"
                    CommandAccedi.Enabled = True
                End If

            Else
                StatoDataBaseSQLLocale.Text = "CONNESSO"
                CommandAccedi.Enabled = True
            End If

        End If

        Cn.Close()

        ' The settings are saved only on the exact status "CONNESSO". The fields are then locked
        ' by disabling their group box, and CaricaParametriConnessioneSQLServerLocale runs after
        ' the INI values are written.
        If StatoDataBaseSQLLocale.Text = "CONNESSO" Then
            StatoDataBaseSQLLocale.ForeColor = Color.Green

            ConnettiSQLLocale.Enabled = False
            ConnettiSQLLocale.Text = ""
            GroupBoxDatiConnessioneSQLServerLocale.Enabled = False
            LabelSbloccaCampiSQLServerLocale.Visible = True

            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "IndirizzoSQLLocale", Trim(IndirizzoSQLLocale.Text), False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "PortaSQLLocale", Trim(PortaSQLLocale.Text), False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "NomeDatabaseSQLLocale", Trim(NomeDatabaseSQLLocale.Text), False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "UtenteSQLLocale", Trim(UtenteSQLLocale.Text), False)
            ScriviSuIni(g_CartellaCondivisa & "\" & g_FileConfigurazioni, "SQLServerLocale", "PasswordSQLLocale", Trim(PasswordSQLLocale.Text), False)

            CaricaParametriConnessioneSQLServerLocale()

            CommandAccedi.Focus()
        Else
            StatoDataBaseSQLLocale.ForeColor = Color.DimGray
            LabelSbloccaCampiSQLServerLocale.Visible = False
            IndirizzoSQLLocale.Focus()
        End If

        On Error GoTo 0
        Exit Sub

' The status becomes "DISCONNESSO - " followed by Err.Description. CommandAccedi stays disabled as
' set at the start, and Close is allowed even if Open never succeeded.
ERR_VerificaConnessioneSQLLocale:

        Me.Cursor = Cursors.Default
        ConnettiSQLLocale.Enabled = True
        StatoDataBaseSQLLocale.Text = "DISCONNESSO - " & Err.Description
        StatoDataBaseSQLLocale.ForeColor = Color.DimGray
        LabelSbloccaCampiSQLServerLocale.Visible = False
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Returns True when INFORMATION_SCHEMA.TABLES lists at least one table. Only HasRows is
    ''' checked and no row is read, and any failure raises to the caller.
    ''' </summary>
    Function VerificaEsistenzaTabelleInDBSQLServerLocale() As Boolean
        Dim Cn As New OleDbConnection
        Dim Comando As New OleDbCommand

        Dim Dr As OleDbDataReader
        Dim QueryTEST As String
        Dim Esito As Boolean = False

        Cn.ConnectionString = "provider=sqloledb;Data Source=" & IndirizzoSQLLocale.Text & "," & PortaSQLLocale.Text & ";Initial Catalog=" & NomeDatabaseSQLLocale.Text & ";User Id=" & UtenteSQLLocale.Text & ";Password=" & PasswordSQLLocale.Text & ";"
        Cn.Open()

        QueryTEST = "Select * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME <> '' "

        Comando.CommandText = QueryTEST
        Comando.Connection = Cn
        Dr = Comando.ExecuteReader

        If Dr.HasRows = True Then
            Esito = True
        Else
            Esito = False
        End If
        Dr.Close()
        Cn.Close()

        Return Esito
    End Function

    ''' <summary>
    ''' The result is set to True at the start and becomes False only in the handler, for error
    ''' number 5. The query's rows are not inspected, so True means only that no error number 5
    ''' arose.
    ''' </summary>
    Function ControllaCorrettezzaDatabaseSQLServerLocale() As Boolean
        On Error GoTo ERRORE_ControllaCorrettezzaDatabaseSQLServerLocale

        Dim Cn As New OleDbConnection
        Dim Comando As New OleDbCommand
        ControllaCorrettezzaDatabaseSQLServerLocale = True
        Dim Dr As OleDbDataReader
        Dim QueryTEST As String

        Cn.ConnectionString = "provider=sqloledb;Data Source=" & IndirizzoSQLLocale.Text & "," & PortaSQLLocale.Text & ";Initial Catalog=" & NomeDatabaseSQLLocale.Text & ";User Id=" & UtenteSQLLocale.Text & ";Password=" & PasswordSQLLocale.Text & ";"
        Cn.Open()

        QueryTEST = "Select Indice from TabellaVersione where indice > 0 "
        Comando.CommandText = QueryTEST
        Comando.Connection = Cn
        Dr = Comando.ExecuteReader
        If Dr.HasRows = True Then
            Dr.Read()
        End If
        Dr.Close()
        Cn.Close()
        On Error GoTo 0

        Exit Function

ERRORE_ControllaCorrettezzaDatabaseSQLServerLocale:

        ' Any other error resumes at the line after the failing one, so the function runs to its
        ' end and returns True. For example, if Open fails with another number, the later
        ' statements fail and resume the same way.
        If Err.Number = 5 Then
            ControllaCorrettezzaDatabaseSQLServerLocale = False
            Cn.Close()
            Exit Function
        Else
            Resume Next
        End If
    End Function
End Class
