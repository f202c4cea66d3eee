Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' Login window for the program. The user combo is filled from TabellaUtenti, the password box is
''' shown only when the chosen user has a stored password, and a successful login opens F_PrimoAvvio
''' and closes this form.
''' </summary>
Public Class F_SelezioneUtente

    Private Sub Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esci.Click

        ' Errors from closing the shared connection are ignored, so the exit below runs even if
        ' the close fails.
        On Error Resume Next
        If ConnessioneDB.State = ConnectionState.Open Then ConnessioneDB.Close()

        End
        On Error GoTo 0

    End Sub

    Private Sub F_SelezioneUtente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

#Region "ICONA"
        If g_IconaFormImposta Then Me.Icon = g_IconaForm
#End Region

        ' Subtracts half the form height from the middle of the working area, then moves the form
        ' 50 pixels higher. The result is that the form sits slightly above the vertical centre.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2 - 50  'PER CENTRARE IL FORM VERTICALMENTE

        Me.Width = 315                  'Impostazione della larghezza del FORM, tornerà utile se è necessario ridimensionare il FORM per accedere a funzioni reperibili tramite altri FORM es. F_Privacy
        Me.Height = 167                  'Impostazione dell'altezza del FORM, tornerà utile se è necessario ridimensionare il FORM per accedere a funzioni reperibili tramite altri FORM es. F_Privacy

        ' Filling the combo picks a starting user, and the password box then depends on that
        ' choice. Focus is only moved to the password box once the combo is filled.
        CaricaUtentiAccess()            'CARICARE LA COMBO DEGLI UTENTI

        PasswordUtente.Focus()

    End Sub

    ''' <summary>
    ''' Fills two combos that must stay aligned by position. Utente holds the names and IndiceUtente
    ''' holds the matching Indice values, so entry n in one belongs to entry n in the other.
    ''' </summary>
    Sub CaricaUtentiAccess()

        'Carico la lista combo con l'elenco degli utenti precedentemente impostati all'intenro del programma
        On Error Resume Next
        Dim Rs As New OleDbCommand                          'Definizione della variabile RecordSet
        Dim Indx As Integer
        Dim LeggiUltimoUtente As OleDbDataReader
        Dim Salva_Chiave As String
        Dim Utente_Trovato As Boolean = False

        'Svuoto la Combo se dalla versione precedente ero già in funzione
        Utente.Text = ""
        ' Both lists are cleared together. If only one were cleared, names and indexes would fall
        ' out of step.
        Utente.Items.Clear()
        IndiceUtente.Items.Clear()

        ' Position 0 is always the built-in Amministratore with index "0". It is added before the
        ' query, so it stays in the list even when the query returns no rows or fails.
        Utente.Items.Add("Amministratore")
        IndiceUtente.Items.Add("0")

        ' Reads the name of the last user who logged in, saved by CommandAccedi_Click in
        ' Configurazioni.ini. The file sits in the database folder.
        Salva_Chiave = LeggiSuIni(Path.GetDirectoryName(DBPath) + "\" + "Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", "", False)
        g_Comando = ("Select Indice, NomeUtente " &
                     "FROM TabellaUtenti " &
                     "WHERE attivo = 1 " &
                     "order by NomeUtente ")
        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        LeggiUltimoUtente = Rs.ExecuteReader
        ' Counts the rows added. Indx starts at 1 and the loop stops once it passes 100, so at
        ' most 100 active users are listed after Amministratore.
        Indx = 1
        If LeggiUltimoUtente.HasRows Then
            Do While LeggiUltimoUtente.Read()
                IndiceUtente.Items.Add(LeggiUltimoUtente.Item("Indice"))
                Utente.Items.Add(LeggiUltimoUtente.Item("NomeUtente"))
                ' Only records whether the saved name is among the active users. The actual
                ' selection is made after the reader is closed.
                If Salva_Chiave = LeggiUltimoUtente.Item("NomeUtente") Then Utente_Trovato = True
                Indx = Indx + 1
                If Indx > 100 Then Exit Do
            Loop
            Utente.Enabled = True
        Else
            ' With no active users the combo is disabled and the only choice left is
            ' Amministratore.
            Utente.Enabled = False
        End If
        ' Closes the reader so the shared ConnessioneDB is free for the next command.
        LeggiUltimoUtente.Close()                    'Chiudo il recordset

        ' A saved user who has been deactivated or deleted is not found here, so the form falls
        ' back to Amministratore.
        If Utente_Trovato Then
            Utente.Text = Salva_Chiave
        Else
            Utente.Text = "Amministratore"
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Each change of user first decides whether the password box is shown, then picks the
    ''' administrator or ordinary-user image.
    ''' </summary>
    Private Sub Utente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Utente.SelectedIndexChanged

        'Carico il logo del programma a seconda del tipo di utente in accesso quindi se è Amministratore o Utente normale
        Call ControllaEsistenzaPassword()
        Select Case Utente.Text
            Case Is = "Amministratore"
                Immagine.Image = ImmagineDefaultAmministratore.Image
            Case Else
                Immagine.Image = ImmagineDefaultUtente.Image
        End Select


    End Sub

    Private Sub PasswordUtente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordUtente.KeyPress

        'Gestisco la pressione del Tasto Invio in questa textbox per confermare l'accesso
        Select Case Asc(e.KeyChar)
            Case 13
                ' Pressing Enter (character 13) in the password box runs the same login as the
                ' Accedi button. The handler does not use the arguments passed to it.
                CommandAccedi_Click("", AcceptButton)
        End Select

    End Sub

    ''' <summary>
    ''' Shows the password box and recovery link only when the chosen user has a non-empty stored
    ''' password, and returns True in that case. Both controls are hidden first, so every path that
    ''' finds no password leaves them hidden.
    ''' </summary>
    Function ControllaEsistenzaPassword() As Boolean

        ControllaEsistenzaPassword = False
        Dim Rs As New OleDbCommand                          'Definizione della variabile RecordSet

        PasswordUtente.Visible = False
        RecuperoPassword.Visible = False
        If Utente.Text = "Amministratore" Then

            Dim LeggiPassword As OleDbDataReader

            ' The administrator password is the PasswordProgramma of the first configuration row
            ' where it is not empty.
            g_Comando = ("Select PasswordProgramma " &
                         "FROM TabellaConfigurazioni " &
                         "where PasswordProgramma <> '' ")
            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            LeggiPassword = Rs.ExecuteReader
            If LeggiPassword.HasRows Then
                LeggiPassword.Read()
                If LeggiPassword.Item("PasswordProgramma") <> "" Then
                    PasswordUtente.Visible = True
                    RecuperoPassword.Visible = True
                    ControllaEsistenzaPassword = True
                    PasswordUtente.Focus()
                Else
                    PasswordUtente.Visible = False
                    RecuperoPassword.Visible = False
                    ControllaEsistenzaPassword = False
                End If
            End If
            LeggiPassword.Close()

        Else

            Dim LeggiPassword As OleDbDataReader

            g_Comando = ("Select PasswordUtente " &
                         "FROM TabellaUtenti " &
                         "where NomeUtente = ? ")
            Rs.CommandText = g_Comando
            ' The OleDb provider binds the ? placeholder by position, so this single parameter
            ' fills the user name.
            Rs.Parameters.AddWithValue("NomeUtente", Utente.Text)
            Rs.Connection = ConnessioneDB
            LeggiPassword = Rs.ExecuteReader
            If LeggiPassword.HasRows Then
                LeggiPassword.Read()
                ' A NULL password means the user has none, and the box stays hidden.
                If Not IsDBNull(LeggiPassword.Item("PasswordUtente")) Then
                    If LeggiPassword.Item("PasswordUtente") <> "" Then
                        PasswordUtente.Visible = True
                        RecuperoPassword.Visible = True
                        ControllaEsistenzaPassword = True
                        PasswordUtente.Focus()
                    Else
                        PasswordUtente.Visible = False
                        RecuperoPassword.Visible = False
                        ControllaEsistenzaPassword = False
                    End If
                End If
            End If
            LeggiPassword.Close()

        End If

    End Function

    ''' <summary>
    ''' Sizes F_PrimoAvvio before it is shown. If ResizeFormIniziale.ini exists in the shared
    ''' folder, Dir returns its name and the saved width and height are applied with the form
    ''' centred. If the file is missing, Dir returns an empty string and the form opens maximized.
    ''' </summary>
    Sub CaricaDimensioniFormPrimoAvvio()

        If Dir(g_CartellaCondivisa & "\" & "ResizeFormIniziale.ini") <> "" Then

            F_PrimoAvvio.Width = LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeFormIniziale.ini", "ResizeFormIniziale", "FormAvvioWidth", "", False)         'FormAvvioWidth = nuova larghezza
            F_PrimoAvvio.Height = LeggiSuIni(g_CartellaCondivisa & "\" & "ResizeFormIniziale.ini", "ResizeFormIniziale", "FormAvvioHeight", "", False)       'FormAvvioHeight = nuova altezza
            F_PrimoAvvio.StartPosition = FormStartPosition.CenterScreen

        Else

            F_PrimoAvvio.WindowState = FormWindowState.Maximized

        End If

    End Sub

    ''' <summary>
    ''' Starts from True, so a user without a stored password passes. It turns False only when a
    ''' stored password exists and differs from the typed one.
    ''' </summary>
    Function PasswordVerificata() As Boolean

        PasswordVerificata = True                           'VALORE VERO DI DEFAULT SE SENZA PASSWORD
        Dim Rs As New OleDbCommand                          'Definizione della variabile RecordSet

        If Utente.Text = "Amministratore" Then

            Dim LeggiPassword As OleDbDataReader

            g_Comando = ("Select PasswordProgramma " &
                         "FROM TabellaConfigurazioni " &
                         "where PasswordProgramma <> '' ")
            Rs.CommandText = g_Comando
            Rs.Connection = ConnessioneDB
            LeggiPassword = Rs.ExecuteReader
            If LeggiPassword.HasRows Then
                LeggiPassword.Read()
                ' Both sides are trimmed before comparing. For example, a stored "abc " and a
                ' typed " abc" both become "abc" and are accepted.
                If Not Trim(LeggiPassword.Item("PasswordProgramma")) = Trim(PasswordUtente.Text) Then
                    PasswordVerificata = False
                    Call MsgBox("Password Errata!", vbCritical)
                    PasswordUtente.Focus()
                End If
            End If
            LeggiPassword.Close()

        Else

            Dim LeggiPassword As OleDbDataReader

            g_Comando = ("Select PasswordUtente " &
             "FROM TabellaUtenti " &
             "where NomeUtente = ? ")
            Rs.CommandText = g_Comando
            Rs.Parameters.AddWithValue("NomeUtente", Utente.Text)
            Rs.Connection = ConnessioneDB
            LeggiPassword = Rs.ExecuteReader
            If LeggiPassword.HasRows Then
                LeggiPassword.Read()
                ' A NULL user password skips the check and leaves the result True.
                If Not IsDBNull(LeggiPassword.Item("PasswordUtente")) Then
                    If Not Trim(LeggiPassword.Item("PasswordUtente")) = Trim(PasswordUtente.Text) Then
                        PasswordVerificata = False
                        Call MsgBox("Password Errata!", vbCritical)
                    End If
                End If
            End If
            LeggiPassword.Close()

        End If

    End Function

    Sub CommandAccedi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandAccedi.Click

        Dim random As New Random()

        ' On a wrong password the text is selected so the user can retype it straight away. No
        ' other step of the login runs.
        If Not PasswordVerificata() Then
            PasswordUtente.Focus()
            PasswordUtente.SelectAll()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' g_Utente is set before any of the steps below run.
        g_Utente = Utente.Text
        ' The buttons are disabled and the form is made taller before the slow steps. Refresh
        ' repaints the form so the change and the wait cursor show during the work.
        CommandAccedi.Enabled = False
        Esci.Enabled = False
        Me.Height = 185
        Me.Refresh()

        'SALVO IL NOME DELL'UTENTE CON CUI HO ACCEDUTO, PER RICARICARLO NELLA FINESTRA UTENTE AL PRIMO ACCESSO 
        If Not g_ArchivioinCloud Then
            ' Saves the chosen user to the same ini key that CaricaUtentiAccess reads, so the next
            ' start selects this user. The key is written only when the archive is not in the
            ' cloud.
            Call ScriviSuIni(Path.GetDirectoryName(DBPath) + "\" + "Configurazioni.ini", "UtenteAvvio", "UtenteAvvio", Utente.Text, False)
        Else
            If Not g_ArchivioSQLLocale Then
            End If
        End If

        '-----------------------------------------------------------------------------------------------
        '---------------- AGGIUNTO CLIENTE GENERICO PER VALORIZZARE PREVENDITA ---------------------------
        AggiungiArticoloGenericoPerBanco()
        ' The generic client and generic article are added before the main window opens.
        AggiungiClienteGenerico()
        ' The window size has to be set before F_PrimoAvvio.Show below.
        CaricaDimensioniFormPrimoAvvio()

        'IMPOSTO UNA P.IVA TEMPORANEA DI COMODO PER OLTREPASSARLA DOPO I DATI DELLA CONNESSIONE
        If g_ArchivioinCloud And Not g_ArchivioSQLLocale Then Call ImpostaPartitaIvaConfigurazioniCloud()  'SE ARCHIVIO CLOUD IMPOSTO UNA P.IVA PER OLTREPASSARE IL CASO QUANTO ENTRO NELLA PRIMA SCHERMATA


        If Not g_ArchivioinCloud Then
            ' The unit-of-measure and VAT-rate checks run only for a non-cloud archive. Each only
            ' shows a warning and does not stop the login.
            Dim TrovataIncongruenzaUM As Boolean = EsistenzaIncongruenzeUM()
            If TrovataIncongruenzaUM Then Call MsgBox("Attenzione! Trovata incongruenza nelle unità di misura." & vbCrLf & "Una o più unità di misura utilizzate non sono state classificate nella tabella, pertanto si consiglia di inserirle.", vbCritical)
            Dim TrovataIncongruenzaIva As Boolean = EsistenzaIncongruenzeIva()
            If TrovataIncongruenzaIva Then Call MsgBox("Attenzione! Trovata incongruenza nelle aliquote iva." & vbCrLf & "Una o più aliquote iva utilizzate non sono state classificate nella tabella, pertanto si consiglia di inserirle.", vbCritical)
            '------------------------------------------------------------------------------------------------------------------------------------------------
        End If

        Me.Cursor = Cursors.Default

        ' Parameters are loaded before F_PrimoAvvio is shown. This form is then closed, since it
        ' is not needed after login.
        CaricaParametri()
        F_PrimoAvvio.Show()
        Me.Close()

    End Sub

#Region "RECUPERO PASSWORD"

    ''' <summary>
    ''' Shows the security question from the configuration. If the trimmed answer matches the stored
    ''' one, it reveals a masked form of the program password, plus the hint if there is one.
    ''' </summary>
    Private Sub RecuperoPassword_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecuperoPassword.Click

        ' Any error jumps to Fine, which closes the reader.
        On Error GoTo Fine

        Dim Rs As New OleDbCommand                          'Definizione della variabile RecordSet
        Dim DomandaSegreta As String
        Dim DomandaSegretaCombo As Boolean = False
        Dim Risposta As String = ""
        Dim RispostaInserita As String = ""
        Dim Suggerimento As String = ""
        Dim Password As String = ""
        Dim Indx As Integer
        Dim LeggiPasswordRecupero As OleDbDataReader
        DomandaSegreta = ""
        g_Comando = ("Select * " &
                     "FROM TabellaConfigurazioni " &
                     "WHERE indice > 0 ")     'FORZO SEMPRE LA LETTURA SULLA TABELLA DELLE CONFIGURAZIONI DEL DATABASE
        Rs.CommandText = g_Comando
        Rs.Connection = ConnessioneDB
        LeggiPasswordRecupero = Rs.ExecuteReader
        If LeggiPasswordRecupero.HasRows Then
            LeggiPasswordRecupero.Read()

            If Not IsDBNull(LeggiPasswordRecupero.Item("DomandaRecuperoPassword")) Then
                If LeggiPasswordRecupero.Item("DomandaRecuperoPassword") <> "" Then
                    DomandaSegretaCombo = True
                    DomandaSegreta = Trim(LeggiPasswordRecupero.Item("DomandaRecuperoPassword"))
                    ' Appends a question mark when the stored question does not already end with
                    ' one.
                    If Mid(DomandaSegreta, Len(DomandaSegreta), 1) <> "?" Then DomandaSegreta = DomandaSegreta & "?"
                    Risposta = Trim(LeggiPasswordRecupero.Item("RispostaRecuperoPassword"))        'Risposta al recupero password

                    ' Keeps the first two characters and adds one asterisk for each remaining
                    ' character. For example, "segreto" (7 characters) becomes "se" plus 5
                    ' asterisks, giving "se*****". For a password of 1 or 2 characters the loop
                    ' does not run, so nothing is masked.
                    Password = Mid(LeggiPasswordRecupero.Item("PasswordProgramma"), 1, 2)
                    For Indx = 1 To Len(LeggiPasswordRecupero.Item("PasswordProgramma")) - 2
                        Password = Password & "*"                                                  'Inserimento *
                    Next Indx

                    Suggerimento = LeggiPasswordRecupero.Item("SuggerimentoRecuperoPassword")        'Suggerimento per il recupero password

                End If
            End If
        End If
        LeggiPasswordRecupero.Close()                    'Chiudo il recordset

        ' Without a stored question the recovery stops here, before any input box is shown.
        If Not DomandaSegretaCombo Then
            Call MsgBox("Nessuna domanda impostata per recupero password!", vbExclamation)
            Exit Sub
        End If

        ' InputBox returns an empty string when cancelled. After Trim, that counts the same as a
        ' blank answer.
        RispostaInserita = Trim(InputBox(DomandaSegreta, "Recupero Password"))

        If RispostaInserita = Risposta Then             'Risposta corretta, rivelo Password iniziali
            If Suggerimento <> "" Then
                Call MsgBox("La password per accedere al database è:" & vbLf & vbCr & vbLf & vbCr & Password & vbLf & vbCr & vbLf & vbCr & "Suggerimento: " & Suggerimento, vbInformation)
            Else
                Call MsgBox("La password per accedere al database è:" & vbLf & vbCr & vbLf & vbCr & Password, vbInformation)
            End If
        Else
            ' A blank or cancelled answer closes silently, without the error message.
            If RispostaInserita <> "" Then
                Call MsgBox("Risposta errata!", vbCritical)
            End If
        End If

        Exit Sub
Fine:

        ' Reached only through the error jump. It closes the reader so the shared connection can
        ' run later commands.
        LeggiPasswordRecupero.Close()

    End Sub


#End Region

End Class
