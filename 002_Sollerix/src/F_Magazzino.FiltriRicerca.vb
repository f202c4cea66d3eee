' Manages the article search filters of the warehouse form, and also removes an article's
' attachments and runs bulk delete or status changes on articles. The filter controls share one
' pattern: a handler either saves the control's state with ScriviVarString/ScriviVarInteger or
' blocks keyboard input, and then calls AggiornaGrigliaArticoli to rebuild the grid.
' LoadEffettuato keeps some handlers from refreshing while the form is still loading.
' g_TipoDatabaseUtilizzato and g_ArchivioinCloud decide where attachments live and how SQL is
' sent. The shared g_Comando string carries the statement to run. For attachments, files are
' removed before the TabellaAllegati rows, because the cloud branch reads the file names from
' those rows.
Imports System.Data.OleDb
Imports System.Net
Imports System.Math
Imports System.IO

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the attachments of the article whose key is Val(Indice.Text). A non-numeric text
    ''' gives 0. Only the file cleanup depends on the database type. The row DELETE at the end runs
    ''' in every case.
    ''' </summary>
    Public Sub CancellaAllegati()

        Dim CMD1 As New OleDbCommand
        Dim CMD2 As New OleDbCommand
        Dim Sql As String

        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                ' With Indice "57" the folder is PercorsoAllegati + "\Articoli\57".
                If Directory.Exists(PercorsoAllegati + "\Articoli\" & Val(Indice.Text)) Then
                    ' The True argument makes the delete recursive, so files and subfolders are
                    ' removed with the folder.
                    Directory.Delete(PercorsoAllegati + "\Articoli\" & Val(Indice.Text), True)
                End If
            ' No file cleanup happens for this type. Only the table rows are removed below.
            Case "SQLServerLocale"
            Case "inCloud"
                'Ricavo i nomi degli allegati e cancello anche il percorso FTP.
                Sql = " select * from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Articoli'"
                Sql = TraduciQueryPerSQL(Sql)
                CMD1.CommandText = Sql
                CMD1.Connection = ConnessioneDB
                Dim ReadAllegati As OleDbDataReader = CMD1.ExecuteReader
                If ReadAllegati.HasRows Then
                    Do While ReadAllegati.Read
                        ' Builds URLGeneraleFTP/g_CloudCode/Articoli/57/<Nome> for each row.
                        ' DeleteFileFTP swallows errors, so one failing file does not stop the
                        ' loop.
                        DeleteFileFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Articoli/" & Val(Indice.Text) & "/" & ReadAllegati("Nome"), UserFTP, PasswordFTP)
                    Loop
                End If
                ' The reader is closed before the DELETE below runs on the same ConnessioneDB.
                ReadAllegati.Close()
                ' The folder is removed only after its files. An FTP server normally refuses to
                ' remove a non-empty directory, and any failure here is ignored.
                DeleteCartellaFTP(URLGeneraleFTP & "/" & g_CloudCode & "/Articoli/" & Val(Indice.Text), UserFTP, PasswordFTP)
        End Select


        ' Runs after the file step for every database type, so the rows go even if a file or
        ' folder deletion failed.
        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(Indice.Text) & " and Tipo = 'Articoli'"

        CMD2.CommandText = g_Comando
        CMD2.Connection = ConnessioneDB
        CMD2.ExecuteNonQuery()
        CMD2.Dispose()

    End Sub

    ''' <summary>
    ''' Sends one FTP delete-file command with the given credentials. A malformed URL or a server
    ''' refusal (for example, a missing file) is caught and ignored, so the caller gets no sign of
    ''' failure.
    ''' </summary>
    Public Sub DeleteFileFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)

        Dim RichiestaFTP As FtpWebRequest = Nothing
        Dim ResponseFTP As FtpWebResponse = Nothing

        Try
            ' The URL must use the ftp scheme so that the created request is an FtpWebRequest.
            RichiestaFTP = WebRequest.Create(URL)
            RichiestaFTP.Credentials = New NetworkCredential(bk, pw)
            RichiestaFTP.Method = WebRequestMethods.Ftp.DeleteFile
            ' The command runs in GetResponse. A server rejection surfaces here as a WebException.
            ResponseFTP = DirectCast(RichiestaFTP.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex As WebException
        Finally
            ' Closes the response in Finally whether or not the command succeeded. ResponseFTP
            ' stays Nothing when GetResponse threw.
            If ResponseFTP IsNot Nothing Then ResponseFTP.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as DeleteFileFTP, but it removes a directory. Errors such as a non-empty or
    ''' missing folder are ignored.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal bk As String, ByVal pw As String)


        Dim RichiestaFTP As FtpWebRequest = Nothing
        Dim ResponseFTP As FtpWebResponse = Nothing

        Try
            RichiestaFTP = WebRequest.Create(URL)
            RichiestaFTP.Credentials = New NetworkCredential(bk, pw)
            RichiestaFTP.Method = WebRequestMethods.Ftp.RemoveDirectory
            ResponseFTP = DirectCast(RichiestaFTP.GetResponse(), FtpWebResponse)
        Catch ex As UriFormatException
        Catch ex As WebException
        Finally
            If ResponseFTP IsNot Nothing Then ResponseFTP.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Makes ComboPrezzo selectable only by keyboard arrows. Every key except Up and Down is marked
    ''' handled.
    ''' </summary>
    Private Sub Combo5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboPrezzo.KeyDown

        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Swallows every typed character, so nothing can be written into the combo's text.
    ''' </summary>
    Private Sub Combo5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPrezzo.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Saves the chosen price list when the combo loses focus, not on each change.
    ''' </summary>
    Private Sub Combo5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboPrezzo.LostFocus

        ScriviVarString("F_Magazzino_Combo5", ComboPrezzo.Text)

    End Sub

    Private Sub Combo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboPrezzo.SelectedIndexChanged

        ' Errors in this handler are ignored. For example, restoring the scroll index can fail
        ' when the refreshed grid has no rows or fewer rows than before.
        On Error Resume Next

        ' The checkbox captions follow the selected item. Selecting "Listino 1" gives the caption:
        ' Nasc. "Listino 1" = 0.
        NascondiPrezziZero.Text = "Nasc. """ & ComboPrezzo.Text & """ = 0"
        NascondiPrezziDiversiDaZero.Text = "Nasc. """ & ComboPrezzo.Text & """ <> 0"

        ' No refresh happens before load completes, so filling the combo during startup does not
        ' query the articles.
        If LoadEffettuato = True Then
            ' This local Indice hides the form's Indice control inside this method. It keeps the
            ' first visible row so the refresh does not jump the grid back to the top.
            Dim Indice As Long = Griglia.FirstDisplayedScrollingRowIndex
            AggiornaGrigliaArticoli()
            Griglia.FirstDisplayedScrollingRowIndex = Indice
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Saves the selected group on focus loss, like ComboPrezzo.
    ''' </summary>
    Private Sub Combo6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboGruppo.LostFocus

        ScriviVarString("F_Magazzino_Combo6", ComboGruppo.Text)

    End Sub

    ''' <summary>
    ''' Same arrow-only keyboard rule as ComboPrezzo.
    ''' </summary>
    Private Sub Combo6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboGruppo.KeyDown
        If e.KeyCode <> Keys.Down And e.KeyCode <> Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Blocks typed characters so the group can only be picked from the list.
    ''' </summary>
    Private Sub Combo6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboGruppo.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Refreshes after load, but unlike ComboPrezzo it does not keep the scroll position.
    ''' </summary>
    Private Sub Combo6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboGruppo.SelectedIndexChanged

        If LoadEffettuato = True Then
            AggiornaGrigliaArticoli()
        End If

    End Sub

    ''' <summary>
    ''' Campo1 to Campo5 follow the same rule. Back or Delete clears the filter and refreshes the
    ''' grid at once. Any other key is swallowed, so values come only from the list.
    ''' </summary>
    Private Sub Campo1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo1.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo1.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Blocks typed characters. Together with KeyDown, this leaves list selection and clearing as
    ''' the only ways to change the field.
    ''' </summary>
    Private Sub Campo1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo1.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo2.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo2.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If


    End Sub

    Private Sub Campo2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo2.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo3.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo3.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo3.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo4.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo4.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo4.KeyPress
        e.Handled = True
    End Sub

    Private Sub Campo5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Campo5.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Campo5.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub Campo5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Campo5.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Selecting from the list refreshes immediately. There is no LoadEffettuato check here, unlike
    ''' ComboGruppo.
    ''' </summary>
    Private Sub Campo1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub Campo5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5.SelectedIndexChanged
        AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Clears every text filter and checkbox, then rebuilds the grid once. Of these, only the two
    ''' hide-price flags are written to saved settings. The search-mode, status and type groups keep
    ''' their current choice.
    ''' </summary>
    Private Sub ResetCampiRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetCampiRicerca.Click

        Campo1.Text = ""
        Campo2.Text = ""
        Campo3.Text = ""
        Campo4.Text = ""
        Campo5.Text = ""

        Codice.Text = ""
        CodiceAggiuntivo.Text = ""
        Descrizione.Text = ""

        NascondiPrezziZero.Checked = False
        NascondiPrezziDiversiDaZero.Checked = False
        PrezzoDa.Text = ""
        PrezzoA.Text = ""

        VisualizzaOrdinatiAFornitore.Checked = False
        VisualizzaOrdinatiDaCliente.Checked = False
        NoQtaMaggioreDiZero.Checked = False
        NoQtaMinoreDiZero.Checked = False
        NoQtaUgualeAZero.Checked = False

        ' Writes 0, which matches an Unchecked CheckState and the value the hide-price handlers
        ' store.
        ScriviVarInteger("F_Magazzino_NascondiPrezziZero", 0)
        ScriviVarInteger("F_Magazzino_NascondiPrezziDiversiDaZero", 0)

        AggiornaGrigliaArticoli()

    End Sub

    ''' <summary>
    ''' Refreshes on every key release except Tab, so tabbing through the field does not query
    ''' again. Descrizione and CodiceAggiuntivo work the same way.
    ''' </summary>
    Private Sub Codice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Codice.KeyUp

        If e.KeyCode <> Keys.Tab Then
            AggiornaGrigliaArticoli()
        End If

    End Sub

    Private Sub Descrizione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Descrizione.KeyUp

        If e.KeyCode <> Keys.Tab Then
            AggiornaGrigliaArticoli()
        End If

    End Sub

    Private Sub CodiceAggiuntivo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceAggiuntivo.KeyUp

        If e.KeyCode <> Keys.Tab Then
            AggiornaGrigliaArticoli()
        End If

    End Sub

    ''' <summary>
    ''' Saves all three search-mode options, not only the clicked one, so the stored values match
    ''' the form whichever option changed. Using MouseUp means only user clicks save, not changes
    ''' made in code.
    ''' </summary>
    Private Sub CercaIniziali_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaIniziali.MouseUp

        ScriviVarInteger("F_Magazzino_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_Magazzino_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_Magazzino_CercaEsatta", ConvertiTrueFalse(CercaEsatta.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub CercaInQualunqueParte_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaInQualunqueParte.MouseUp

        ScriviVarInteger("F_Magazzino_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_Magazzino_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))
        ScriviVarInteger("F_Magazzino_CercaEsatta", ConvertiTrueFalse(CercaEsatta.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub CercaEsatta_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CercaEsatta.MouseUp

        ScriviVarInteger("F_Magazzino_CercaEsatta", ConvertiTrueFalse(CercaEsatta.Checked))
        ScriviVarInteger("F_Magazzino_CercaInQualunqueParte", ConvertiTrueFalse(CercaInQualunqueParte.Checked))
        ScriviVarInteger("F_Magazzino_CercaIniziali", ConvertiTrueFalse(CercaIniziali.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    ''' <summary>
    ''' Same three-way saving for the article status filter (active, inactive, all).
    ''' </summary>
    Private Sub SoloAttivi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloAttivi.MouseUp

        ScriviVarInteger("F_Magazzino_SoloAttivi", ConvertiTrueFalse(SoloAttivi.Checked))
        ScriviVarInteger("F_Magazzino_Tutti", ConvertiTrueFalse(Tutti.Checked))
        ScriviVarInteger("F_Magazzino_SoloNonAttivi", ConvertiTrueFalse(SoloNonAttivi.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub SoloNonAttivi_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloNonAttivi.MouseUp

        ScriviVarInteger("F_Magazzino_SoloNonAttivi", ConvertiTrueFalse(SoloNonAttivi.Checked))
        ScriviVarInteger("F_Magazzino_Tutti", ConvertiTrueFalse(Tutti.Checked))
        ScriviVarInteger("F_Magazzino_SoloAttivi", ConvertiTrueFalse(SoloAttivi.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub Tutti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tutti.MouseUp

        ScriviVarInteger("F_Magazzino_Tutti", ConvertiTrueFalse(Tutti.Checked))
        ScriviVarInteger("F_Magazzino_SoloAttivi", ConvertiTrueFalse(SoloAttivi.Checked))
        ScriviVarInteger("F_Magazzino_SoloNonAttivi", ConvertiTrueFalse(SoloNonAttivi.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    ''' <summary>
    ''' GetHashCode on the CheckState enum returns its underlying value: Unchecked 0, Checked 1,
    ''' Indeterminate 2.
    ''' </summary>
    Private Sub NascondiPrezziZero_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NascondiPrezziZero.MouseUp
        ScriviVarInteger("F_Magazzino_NascondiPrezziZero", NascondiPrezziZero.CheckState.GetHashCode)
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub NascondiPrezziDiversiDaZero_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NascondiPrezziDiversiDaZero.MouseUp
        ScriviVarInteger("F_Magazzino_NascondiPrezziDiversiDaZero", NascondiPrezziDiversiDaZero.CheckState.GetHashCode)
        AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Turns a typed dot (ASCII 46) into a comma, so "12.5" is entered as "12,5" and the field
    ''' always uses a comma as the decimal mark.
    ''' </summary>
    Private Sub PrezzoA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoA.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 46 Then e.KeyChar = ","c

    End Sub

    Private Sub PrezzoDa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PrezzoDa.KeyPress

        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 46 Then e.KeyChar = ","c

    End Sub

    ''' <summary>
    ''' Refreshes on every key release, including Tab, unlike the code and description fields.
    ''' </summary>
    Private Sub PrezzoA_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoA.KeyUp
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub PrezzoDa_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PrezzoDa.KeyUp
        AggiornaGrigliaArticoli()
    End Sub

    ''' <summary>
    ''' Saves all three article-type options (all, simple articles only, composite articles only)
    ''' for the same reason as the search-mode group.
    ''' </summary>
    Private Sub Tutti2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tutti2.MouseUp

        ScriviVarInteger("F_Magazzino_Tutti2", ConvertiTrueFalse(Tutti2.Checked))
        ScriviVarInteger("F_Magazzino_SoloArticoli", ConvertiTrueFalse(SoloArticoli.Checked))
        ScriviVarInteger("F_Magazzino_SoloArticoliComposti", ConvertiTrueFalse(SoloArticoliComposti.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub SoloArticoli_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloArticoli.MouseUp

        ScriviVarInteger("F_Magazzino_SoloArticoli", ConvertiTrueFalse(SoloArticoli.Checked))
        ScriviVarInteger("F_Magazzino_Tutti2", ConvertiTrueFalse(Tutti2.Checked))
        ScriviVarInteger("F_Magazzino_SoloArticoliComposti", ConvertiTrueFalse(SoloArticoliComposti.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    Private Sub SoloArticoliComposti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SoloArticoliComposti.MouseUp

        ScriviVarInteger("F_Magazzino_SoloArticoliComposti", ConvertiTrueFalse(SoloArticoliComposti.Checked))
        ScriviVarInteger("F_Magazzino_SoloArticoli", ConvertiTrueFalse(SoloArticoli.Checked))
        ScriviVarInteger("F_Magazzino_Tutti2", ConvertiTrueFalse(Tutti2.Checked))

        AggiornaGrigliaArticoli()

    End Sub

    ''' <summary>
    ''' Back or Delete clears the limit and refreshes, but only when TroppiArticoli is False. While
    ''' it is set, every key is swallowed, so the field cannot be emptied.
    ''' </summary>
    Private Sub MaxArticoliVisualizzati_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaxArticoliVisualizzati.KeyDown

        If (e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete) And Not TroppiArticoli Then
            MaxArticoliVisualizzati.Text = ""
            AggiornaGrigliaArticoli()
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Blocks typed characters, so the limit can only be chosen from the list.
    ''' </summary>
    Private Sub MaxArticoliVisualizzati_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaxArticoliVisualizzati.KeyPress
        e.Handled = True
    End Sub

    Private Sub MaxArticoliVisualizzati_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxArticoliVisualizzati.LostFocus

        ' Saves the limit text on focus loss. An empty text is saved too when the field was
        ' cleared.
        ScriviVarString("F_Magazzino_MaxArticoliVisualizzati", MaxArticoliVisualizzati.Text)

    End Sub

    Private Sub MaxArticoliVisualizzati_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxArticoliVisualizzati.SelectedIndexChanged

        ' Skips the refresh during load, like ComboGruppo.
        If LoadEffettuato = True Then
            AggiornaGrigliaArticoli()
        End If

    End Sub

    ''' <summary>
    ''' Any value other than "Blocca" re-enables the form, so "Sblocca" and any other string unlock
    ''' it.
    ''' </summary>
    Public Sub BloccaSbloccaFormPerCalcoloListini(ByVal CosaFare As String)

        If CosaFare = "Blocca" Then
            Me.Enabled = False
        Else
            Me.Enabled = True
        End If

    End Sub

    Private Sub CancellaTuttiGliArticoli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaTuttiGliArticoli.Click

        Dim CMD As New OleDbCommand

        ' Because of DefaultButton3, pressing Enter picks Cancel. Only an explicit Yes sets Q.
        Dim Q As Boolean = MsgBox("Attenzione, questa operazione cancellerà tutti gli articoli presenti in magazzino in modo irreversibile, continuare?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3) = vbYes
        If Q = True Then

            ' Deletes every article with a positive indice. Rows with indice 0 or below stay, and
            ' no attachment files or rows are touched here.
            g_Comando = "DELETE from TabellaArticoli where indice > 0 "

            CMD.CommandText = g_Comando
            CMD.Connection = ConnessioneDB
            CMD.ExecuteNonQuery()
            CMD.Dispose()

            ' Rebuilds the grid so it shows the now-empty archive.
            AggiornaGrigliaArticoli()

            ' The log entry is written only when logging is not disabled.
            If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Cancellazione completa articoli di magazzino", False)

            F_MsgBox.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Sets ArticoloAttivo to 1 when StatoTMP is "Attivo" and to 0 for any other value. It acts on
    ''' every row now in the grid, so the active filters decide which articles change. Cell 0 of
    ''' each row must hold the article's indice.
    ''' </summary>
    Public Sub ModificaStatoArticoliVisualizzati(ByVal StatoTMP As String)

        Dim CMD As New OleDbCommand
        Dim CMD2 As New OleDbCommand

        If MsgBox("Attenzione, questa operazione modificherà lo stato degli articoli visualizzati, continuare?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3) <> vbYes Then Exit Sub

        Griglia.ClearSelection()

        ' The bar's maximum equals the row count and grows by one per row, so it ends exactly
        ' full.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        ' With 40 rows the label starts as "1 di 40" and ends at "40 di 40".
        LabelContatore.Text = "1" & " di " & Griglia.RowCount

        Me.Cursor = Cursors.WaitCursor

        ' The form is disabled before the Try, and the Finally below re-enables it even if a
        ' command throws.
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try

        'Attiva il semaforo.
        If g_ArchivioinCloud = True Then Semaforo("Rosso")

        Dim Sql As String = ""

        ' For a local archive, each UPDATE runs at once. For cloud, the statements are joined with
        ' ";" and sent once after the loop. With rows 5 and 9, Sql becomes "UPDATE ... WHERE
        ' indice = 5 ;UPDATE ... WHERE indice = 9 ;".
        For i As Integer = 0 To Griglia.RowCount - 1

            If StatoTMP = "Attivo" Then
                g_Comando = "UPDATE TabellaArticoli SET "
                g_Comando = g_Comando & "ArticoloAttivo = 1 "
                g_Comando = g_Comando & "WHERE indice = " & Val(Griglia.Rows(i).Cells(0).FormattedValue) & " "
            Else
                g_Comando = "UPDATE TabellaArticoli SET "
                g_Comando = g_Comando & "ArticoloAttivo = 0 "
                g_Comando = g_Comando & "WHERE indice = " & Val(Griglia.Rows(i).Cells(0).FormattedValue) & " "
            End If

            Sql = Sql & g_Comando & ";"

            If g_ArchivioinCloud = False Then
                CMD.CommandText = g_Comando
                CMD.Connection = ConnessioneDB
                CMD.ExecuteNonQuery()
                CMD.Dispose()
            End If

            LabelContatore.Text = (i + 1) & " di " & Griglia.RowCount
            LabelContatore.Refresh()

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next

        ' The Sql check skips the batch when the grid had no rows.
        If g_ArchivioinCloud = True And Sql <> "" Then
            CMD2.CommandText = Sql
            CMD2.Connection = ConnessioneDB
            CMD2.ExecuteNonQuery()
            CMD2.Dispose()
        End If

        Finally
        'Disattiva il semaforo.
        If g_ArchivioinCloud = True Then Semaforo("Verde")
        ' Cleanup sits in Finally, so the label, form and cursor are restored even when an UPDATE
        ' fails.
        LabelContatore.Text = ""
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Me.Cursor = Cursors.Default
        End Try

        ' This runs after the Try block, so when an exception propagates there is no log entry,
        ' refresh or message.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica stato articoli di magazzino", False)

        ' The reload removes rows that no longer match the status filter after the change.
        AggiornaGrigliaArticoli()

        ' The bar is reset only after the grid refresh.
        ProgressBarMenu.Value = 0

        ' Shown modeless, unlike the ShowDialog after the full delete.
        F_MsgBox.Show()

    End Sub

End Class
