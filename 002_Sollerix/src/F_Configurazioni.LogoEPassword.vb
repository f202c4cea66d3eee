' Handles the company logo and password fields of the configuration form. SelezionaImmagine_Click
' checks a chosen picture and stores its path in PercorsoImmagine, and CancellaImmagine_Click
' stores the marker text "CancellaImmagine" there instead. SalvaImmagine later reads that text
' box, or PercorsoImmagineFull when LogoStandard is unchecked, to either delete the stored logo or
' copy the file through a temporary file in g_CartellaCondivisa into TabellaLogoAzienda.
' CaricaImmagine reads the stored bytes back into a picture box. The four password boxes share one
' pattern: readable while focused, masked and trimmed on leaving, and filtered keystroke by
' keystroke.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                     BLOCCA SBLOCCA FORM                    ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Public Sub BloccaSbloccaForm(ByVal CosaFare As String)
        '··································································
        If CosaFare = "Blocca" Then
            ' Only the exact string "Blocca" locks the form; every other value, including an empty
            ' string, takes the Else branch and unlocks it.
            Me.GroupBox1.Enabled = False
            Me.GroupBox2.Enabled = False
            Me.GroupBox3.Enabled = False
            Me.GroupBox4.Enabled = False
            Me.GroupBox5.Enabled = False
            Me.GroupBox6.Enabled = False
            Me.GroupBox7.Enabled = False
            Me.GroupBox10.Enabled = False
            Me.GroupBox12.Enabled = False

            ' Save and close are disabled with the groups, so the user can neither save again nor
            ' leave the form while the caller's work runs.
            Me.SalvaConfigurazione.Enabled = False
            Me.Chiudi.Enabled = False

            ' Refresh repaints the disabled controls at once, before the caller starts work that
            ' would otherwise delay the repaint.
            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor
        Else
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
            Me.GroupBox3.Enabled = True
            Me.GroupBox4.Enabled = True
            Me.GroupBox5.Enabled = True
            Me.GroupBox6.Enabled = True
            Me.GroupBox7.Enabled = True
            Me.GroupBox10.Enabled = True
            Me.GroupBox12.Enabled = True

            Me.SalvaConfigurazione.Enabled = True
            Me.Chiudi.Enabled = True

            Me.Refresh()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                   CANCELLA IMMAGINE                    ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub CancellaImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancellaImmagine.Click
        ' Only the standard logo box is cleared here; the full-size box and PercorsoImmagineFull
        ' are left as they are.
        Me.LogoAzienda.Image = Nothing
        ' The marker text takes the place of a path; SalvaImmagine sees it and deletes the stored
        ' logo rows instead of copying a file.
        Me.PercorsoImmagine.Text = "CancellaImmagine"
        ' With no logo left, both display options are turned off so nothing tries to show an empty
        ' logo.
        Me.VisualizzaLogoInDocumenti.Checked = False
        Me.VisualizzaLogoInStampa.Checked = False
        ' Modificato records an unsaved change for the rest of the form.
        Me.Modificato = True
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                      SELEZIONA IMMAGINE                   ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub SelezionaImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezionaImmagine.Click

        With Me.OpenFileDialog1
            .Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"
            ' Clearing FileName keeps an earlier selection from being offered again.
            .FileName = ""
            .Title = "Seleziona immagine per Logo Azienda..."
            .InitialDirectory = (Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        End With

        Dim DimensioneMB As Double
        Dim DimensioneByte As FileInfo
        Dim immagine As Image

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The file is decoded only to read its size in pixels; a file that cannot be decoded
            ' makes this call throw before any check runs.
            immagine = System.Drawing.Bitmap.FromFile(OpenFileDialog1.FileName)

            ' Either side over its bound rejects the picture: 4000x3000 passes, while 4001x100 or
            ' 100x3001 fail.
            If immagine.Width > 4000 Or immagine.Height > 3000 Then
                immagine.Dispose()
                MsgBox("Risoluzione immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' The image is disposed because FromFile keeps the file open until then; the picture
            ' box later loads the file again from its path.
            immagine.Dispose()

            DimensioneByte = New FileInfo(OpenFileDialog1.FileName)
            ' Bytes are converted to binary megabytes: 5,242,880 bytes is exactly 5.0 and passes,
            ' since only values above 5 are rejected.
            DimensioneMB = (DimensioneByte.Length / (1024 * 1024))
            If DimensioneMB > 5 Then
                MsgBox("File immagine troppo grande!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            Me.LogoAzienda.ImageLocation = OpenFileDialog1.FileName
            Me.PercorsoImmagine.Text = OpenFileDialog1.FileName

            ' Choosing a file always switches to the standard logo, so SalvaImmagine reads
            ' PercorsoImmagine rather than PercorsoImmagineFull.
            Me.LogoStandard.Checked = True

            Me.Modificato = True
            ' If both display options are off, documents display is turned on so the new logo is
            ' shown somewhere.
            If Me.VisualizzaLogoInDocumenti.Checked = False And Me.VisualizzaLogoInStampa.Checked = False Then Me.VisualizzaLogoInDocumenti.Checked = True
        End If

    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐           CONTROLLA SE UN VALORE E' DECIMALE           ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Function checkIfValueIsDecimal(ByVal value As String) As String
        ' A comma in the value is taken as a decimal part and printed with at most two decimals,
        ' otherwise two decimals are forced. With a comma-decimal culture "1,5" gives "1,5" and
        ' "2" gives "2,00"; "###" prints no leading zero, so 0.5 gives ",50".
        If value.Contains(",") Then
            checkIfValueIsDecimal = CDbl(value).ToString("###.##")
        Else
            checkIfValueIsDecimal = CDbl(value).ToString("###.00")
        End If
    End Function 'EndFunction checkIfValueIsDecimal(ByVal value As String) As string
    ''' <summary>
    ''' Picks the unit by byte range, divides, and formats with checkIfValueIsDecimal. The String
    ''' result is compared with 1000 as a number. Example with a comma-decimal culture: 1536 falls
    ''' in the KB range, 1536/1024 = 1.5, giving "1,5 KB".
    ''' </summary>
    Private Function roundObjectSize(ByVal ObjectSize As String) As String
        Dim B As Integer = 1
        Dim KB As Integer = 1 * 1024
        Dim MB As Integer = 1 * 1024 * 1024
        ' 1024^3 still fits in Integer. TB and PB are computed as Double powers and stored in
        ' Long.
        Dim GB As Integer = 1 * 1024 * 1024 * 1024
        Dim TB As Long = 1 * ((1024 ^ 2) ^ 2)
        Dim PB As Long = 1 * (1024 ^ 5)

        ' CLng throws on text that is not a number. A negative size, or one of PB or more, matches
        ' no case and is returned unchanged.
        Select Case CLng(ObjectSize)
            Case 0 To KB - 1
                ' Values from 1000 to 1023 bytes format as "1000,00" and so on, which are not
                ' below 1000, so they are shown as "1,00 KB".
                If checkIfValueIsDecimal(CDec(ObjectSize) / B) < 1000 Then
                    ObjectSize = (CInt(ObjectSize) / 1) & " Bytes"
                Else
                    ObjectSize = "1,00 KB"
                End If

            Case KB To MB - 1
                If checkIfValueIsDecimal(CDec(ObjectSize) / KB) < 1000 Then
                    ObjectSize = (checkIfValueIsDecimal(CDec(ObjectSize) / KB) & " KB")
                Else
                    ObjectSize = "1,00 MB"
                End If

            Case MB To GB - 1
                If checkIfValueIsDecimal(CDec(ObjectSize) / MB) < 1000 Then
                    ObjectSize = (checkIfValueIsDecimal(CDec(ObjectSize) / MB) & " MB")
                Else
                    ObjectSize = "1,00 GB"
                End If

            Case GB To TB - 1
                If checkIfValueIsDecimal(CDec(ObjectSize) / GB) < 1000 Then
                    ObjectSize = (checkIfValueIsDecimal(CDec(ObjectSize) / GB) & " GB")
                Else
                    ObjectSize = "1,00 TB"
                End If

            Case TB To PB - 1
                If checkIfValueIsDecimal(CDec(ObjectSize) / TB) < 1000 Then
                    ObjectSize = (checkIfValueIsDecimal(CDec(ObjectSize) / TB) & " TB")
                Else
                    ObjectSize = "1,00 PB"
                End If
        End Select

        roundObjectSize = ObjectSize
    End Function
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                   PASSWORD PROGRAMMA                   ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub PasswordProgramma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordProgramma.GotFocus
        ' GotFocus and LostFocus work as a pair: the mask is removed while the user edits, and
        ' LostFocus sets "*" back.
        Me.PasswordProgramma.PasswordChar = ""
    End Sub

    Private Sub PasswordProgramma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordProgramma.KeyPress
        Dim codice As Int16
        ' The character code goes to FunzioniGenerali.CarattereNonAmmessoDaWindows; when it
        ' returns True, Handled drops the keystroke so the character never reaches the box.
        codice = Asc(e.KeyChar)
        If FunzioniGenerali.CarattereNonAmmessoDaWindows(codice) = True Then e.Handled = True
    End Sub

    Private Sub Password_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordProgramma.LostFocus
        ' Leading and trailing spaces are trimmed each time the box loses focus, so they are never
        ' kept as part of the password.
        Me.PasswordProgramma.Text = Trim(Me.PasswordProgramma.Text)
        Me.PasswordProgramma.PasswordChar = "*"
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐               CONFERMA PASSWORD PROGRAMMA              ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub ConfermaPasswordProgramma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfermaPasswordProgramma.GotFocus
        ' Same unmask-while-editing pattern as PasswordProgramma, for the confirmation box.
        Me.ConfermaPasswordProgramma.PasswordChar = ""
    End Sub

    Private Sub ConfermaPasswordProgramma_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ConfermaPasswordProgramma.KeyPress
        Dim codice As Int16
        codice = Asc(e.KeyChar)
        ' Same filter as the password box, so both boxes accept the same characters.
        If FunzioniGenerali.CarattereNonAmmessoDaWindows(codice) = True Then e.Handled = True
    End Sub

    Private Sub ConfermaPasswordProgramma_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfermaPasswordProgramma.LostFocus
        ' Trimmed the same way as PasswordProgramma, so matching entries trim to the same text.
        Me.ConfermaPasswordProgramma.Text = Trim(Me.ConfermaPasswordProgramma.Text)
        Me.ConfermaPasswordProgramma.PasswordChar = "*"
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                    PASSWORD UTENTE                     ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub PasswordUtente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordUtente.GotFocus
        ' The user password boxes repeat the program password pattern: unmasked while focused.
        Me.PasswordUtente.PasswordChar = ""
    End Sub

    Private Sub PasswordUtente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordUtente.KeyPress
        Dim codice As Int16
        codice = Asc(e.KeyChar)
        ' Disallowed characters are dropped as they are typed.
        If FunzioniGenerali.CarattereNonAmmessoDaWindows(codice) = True Then e.Handled = True
    End Sub

    Private Sub PasswordUtente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasswordUtente.LostFocus
        Me.PasswordUtente.Text = Trim(Me.PasswordUtente.Text)
        ' Trimmed and masked again on leaving the box.
        Me.PasswordUtente.PasswordChar = "*"
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                CONFERMA PASSWORD UTENTE                ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Private Sub ConfermaPasswordUtente_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfermaPasswordUtente.GotFocus
        Me.ConfermaPasswordUtente.PasswordChar = ""
    End Sub

    Private Sub ConfermaPasswordUtente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ConfermaPasswordUtente.KeyPress
        Dim codice As Int16
        codice = Asc(e.KeyChar)
        ' Same keystroke filter as PasswordUtente.
        If FunzioniGenerali.CarattereNonAmmessoDaWindows(codice) = True Then e.Handled = True
    End Sub

    Private Sub ConfermaPasswordUtente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfermaPasswordUtente.LostFocus
        Me.ConfermaPasswordUtente.Text = Trim(Me.ConfermaPasswordUtente.Text)
        ' Trimmed and masked again on leaving the box.
        Me.ConfermaPasswordUtente.PasswordChar = "*"
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                      SALVA IMMAGINE                     ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■·
    Public Sub SalvaImmagine()
        ' LogoStandard selects which path box drives the save. The marker first deletes every
        ' stored row and blanks the box, so the empty check that follows ends the call: a removal
        ' saves nothing new.
        If Me.LogoStandard.Checked = True Then
            If Me.PercorsoImmagine.Text = "CancellaImmagine" Then
                ' CancellaImmagineDB runs on the shared ConnessioneDB, not on the connection
                ' opened below, and it runs outside the Try, so its errors reach the caller.
                CancellaImmagineDB()
                Me.PercorsoImmagine.Text = ""
            End If
            ' An empty path means no new picture was chosen; the database is left untouched.
            If Me.PercorsoImmagine.Text = "" Then Exit Sub
        Else
            If Me.PercorsoImmagineFull.Text = "CancellaImmagine" Then
                CancellaImmagineDB()
                Me.PercorsoImmagineFull.Text = ""
            End If
            If Me.PercorsoImmagineFull.Text = "" Then Exit Sub
        End If

        If Me.LogoStandard.Checked = True Then
            ' The copy is named immagineTMP.bmp whatever the source format, and its bytes are
            ' stored unchanged. File.Copy overwrites a temporary file left by an earlier save.
            File.Copy(PercorsoImmagine.Text, g_CartellaCondivisa & "\immagineTMP.bmp", True)
        Else
            File.Copy(PercorsoImmagineFull.Text, g_CartellaCondivisa & "\immagineTMP.bmp", True)
        End If

        Dim immagine As FileStream
        ' The copy just made exists, so OpenOrCreate opens it; read access is enough to load the
        ' bytes.
        immagine = New FileStream(g_CartellaCondivisa & "\immagineTMP.bmp", FileMode.OpenOrCreate, FileAccess.Read)

        Dim TestoImmagine As Byte()
        ' The array is sized to the file length, and the whole file is read with one Read call.
        ReDim TestoImmagine(immagine.Length - 1)
        immagine.Read(TestoImmagine, 0, Convert.ToInt32(immagine.Length))
        immagine.Close()

        '==================================================================================================
        'Salvo i dati nel database
        Dim Connessione As OleDb.OleDbConnection
        Dim StringaSql As String

        StringaSql = "SELECT * FROM TabellaLogoAzienda"

        Connessione = New OleDbConnection(g_StringaConnessioneDB)
        Try
            If Not Connessione.State = ConnectionState.Open Then Connessione.Open()

            ' The command builder derives the INSERT statement from the SELECT, which da.Update
            ' needs in order to write the new row.
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter(StringaSql, Connessione)
            Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(da)

            Dim ds As DataSet = New DataSet()
            Dim row As DataRow

            ' AddWithKey loads the key information along with the columns, which the command
            ' builder needs to generate its commands.
            da.MissingSchemaAction = MissingSchemaAction.AddWithKey
            'Retrieve data from one table of your DB
            da.Fill(ds, "TabellaLogoAzienda")

            ' Only LogoAzienda is set; the rows loaded by Fill are unchanged, so Update inserts
            ' only this added row.
            row = ds.Tables("TabellaLogoAzienda").NewRow()
            '                       INSERT DATA
            row("LogoAzienda") = TestoImmagine
            ds.Tables("TabellaLogoAzienda").Rows.Add(row)
            ' Once the DataSet is edited, update the datasource
            da.Update(ds, "TabellaLogoAzienda")
            ' The older rows are deleted only once the new logo is stored, so a failed save keeps
            ' the old logo. The table then holds only the new one, which CaricaImmagine reads.
            Dim ComandoCancella As New OleDbCommand("DELETE from TabellaLogoAzienda where indice < (SELECT max(indice) from TabellaLogoAzienda)", Connessione)
            ComandoCancella.ExecuteNonQuery()

            ' Clearing the path after a successful save means a second save with no new selection
            ' stops at the empty-path check.
            If Me.LogoStandard.Checked = True Then
                Me.PercorsoImmagine.Text = "" 'Pulisce la casella
            Else
                Me.PercorsoImmagineFull.Text = "" 'Pulisce la casella
            End If

        Catch ex As Exception
            ' On failure the path box keeps its text, so the same file can be saved again.
            MessageBox.Show("Errore: " & ex.Message)
        Finally
            ' The connection is closed and disposed on both success and failure.
            If Not (Connessione Is Nothing) Then
                If Connessione.State = ConnectionState.Open Then Connessione.Close()
                Connessione.Dispose()
            End If
        End Try

        ' The temporary file is removed after the Try block, whether or not the database write
        ' succeeded.
        If System.IO.File.Exists(g_CartellaCondivisa & "\immagineTMP.bmp") = True Then System.IO.File.Delete(g_CartellaCondivisa & "\immagineTMP.bmp")
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                     CARICA IMMAGINE                     ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Public Sub CaricaImmagine()
        Dim Connessione As OleDb.OleDbConnection
        Dim StringaSql As String

        StringaSql = "SELECT * FROM TabellaLogoAzienda"

        Connessione = New OleDbConnection(g_StringaConnessioneDB)

        Try
            ' Uses its own connection from g_StringaConnessioneDB rather than the shared
            ' ConnessioneDB.
            If Not Connessione.State = ConnectionState.Open Then Connessione.Open()

            Dim ArrayImmagine As Byte()

            Dim AComando As OleDb.OleDbCommand
            AComando = New OleDb.OleDbCommand(StringaSql, Connessione)

            Dim Ablob(299999) As Byte

            Dim MioDataReader As OleDb.OleDbDataReader
            MioDataReader = AComando.ExecuteReader(CommandBehavior.SequentialAccess)

            ' Only the first row is read; after SalvaImmagine deletes the older rows it is the
            ' latest logo. With an empty table or a null field, reading the column throws, the
            ' empty Catch swallows it, and the picture boxes keep what they showed.
            MioDataReader.Read()

            ArrayImmagine = MioDataReader.Item("LogoAzienda")

            If ArrayImmagine.Length > 0 Then
                ' The stream wraps the array loaded from the database, and the Bitmap is decoded
                ' from it.
                Dim ms As New IO.MemoryStream(ArrayImmagine, True)

                ms.Write(ArrayImmagine, 0, ArrayImmagine.Length)

                Dim bmp As Bitmap = New Bitmap(ms)

                ' LogoStandard also chooses the target box; StretchImage fits the picture to the
                ' box whatever its size.
                If Me.LogoStandard.Checked Then
                    Me.LogoAzienda.Image = bmp
                    Me.LogoAzienda.SizeMode = PictureBoxSizeMode.StretchImage
                Else
                    Me.LogoAziendaFull.Image = bmp
                    Me.LogoAziendaFull.SizeMode = PictureBoxSizeMode.StretchImage
                End If
                ms.Close()
            Else
            End If
        Catch ex As Exception
        Finally
            ' Cleanup matches SalvaImmagine: close if open, then dispose.
            If Not (Connessione Is Nothing) Then
                If Connessione.State = ConnectionState.Open Then Connessione.Close()
                Connessione.Dispose()
            End If
        End Try
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐                  CANCELLA IMMAGINE DB                ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Public Sub CancellaImmagineDB()
        Dim comando As OleDb.OleDbCommand = New OleDb.OleDbCommand

        ' The condition matches every row with a positive indice. The statement text goes through
        ' the global g_Comando.
        g_Comando = "DELETE from TabellaLogoAzienda where indice > 0"

        comando.CommandText = g_Comando
        ' ConnessioneDB must already be open; an ExecuteNonQuery on a closed connection throws.
        comando.Connection = ConnessioneDB

        comando.ExecuteNonQuery()
        comando.Dispose()
    End Sub
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    '■■■▐▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▀▌■■■■■■■■■■■■
    '■■■▐               ADATTA DIMENSIONI IMMAGINE             ▌■■■■■■■■■■■■
    '■■■▐▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▄▌■■■■■■■■■■■■
    '■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■
    Public Sub RidimensionaImmagine()
        ' Any error from here on is skipped without notice. When the selected box has no image,
        ' GetThumbnailImage fails, i stays Nothing, and the Save fails too, so no file is written.
        On Error Resume Next

        Dim i As Image

        If Me.LogoStandard.Checked = True Then
            ' The picture is forced to 1024x768 whatever its proportions, so a 2000x500 logo is
            ' stretched vertically.
            i = LogoAzienda.Image.GetThumbnailImage(1024, 768, Nothing, IntPtr.Zero)
        Else
            i = LogoAziendaFull.Image.GetThumbnailImage(1024, 768, Nothing, IntPtr.Zero)
        End If

        ' This writes the same temporary path that SalvaImmagine copies to; that copy overwrites
        ' the file.
        i.Save(g_CartellaCondivisa & "\immagineTMP.bmp", ImageFormat.Bmp)
        ' Turns normal error handling back on before the method returns.
        On Error GoTo 0
    End Sub
End Class
