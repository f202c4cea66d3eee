' Creates, edits and deletes one memo row in TabellaMemo over the shared OleDb connection, and
' keeps that memo's attachment count and attachment button in step. Load copies the handoff value
' g_IndiceMemo into the IndiceMemo box and calls CaricaMemo. Each change to IndiceMemo switches
' between Crea and Modifica mode and rebuilds the attachment folder path. Saving looks the index
' up to choose between INSERT and UPDATE, then raises g_MemoInseritaModificata so callers know to
' refresh. Deleting removes the row first, then the attachments, either from the local folder or
' from the FTP server depending on the database type.
Imports System.Data.OleDb
Imports System.IO.Directory
Public Class F_Memo


    ''' <summary>
    ''' Attachments can be added or removed through the attachment window without pressing save, so
    ''' the count is checked and written back on every close, including the close that follows a
    ''' delete.
    ''' </summary>
    Private Sub F_Memo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ControllaESalvaNumeroAllegati()
    End Sub


    ''' <summary>
    ''' When the database type is "inCloud", nothing is added to the title.
    ''' </summary>
    Private Sub F_Memo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If g_IconaFormImposta Then Me.Icon = g_IconaForm

        Me.Text = "Sollerix    -    Memo"
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case "inCloud"
        End Select

        ' g_IndiceMemo is a one-shot handoff: a nonzero value opens that memo and is then reset to
        ' 0, so the next opening starts empty unless a caller sets it again.
        If g_IndiceMemo <> 0 Then
            PulisciCampi()
            Me.IndiceMemo.Text = g_IndiceMemo
            CaricaMemo()
            g_IndiceMemo = 0
        End If


        ' The mode is set here as well as in IndiceMemo_TextChanged because that handler only runs
        ' when the text changes, and a new memo leaves the box empty. A new memo also gets today's
        ' date.
        If Val(Me.IndiceMemo.Text) = 0 Then
            Me.CancellaMemo.Enabled = False
            Me.SalvaMemo.Text = "Crea"
        Else
            Me.CancellaMemo.Enabled = True
            Me.SalvaMemo.Text = "Modifica"
        End If
        If Val(Me.IndiceMemo.Text) = 0 Then Me.Data.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)

        AggiornareContenutiGroupBoxInfoAvvio = False

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the row whose Indice is Val(IndiceMemo.Text). Empty or non-numeric text becomes 0. If
    ''' no row matches, the fields keep their current values. NumeroAllegatiMemo keeps the stored
    ''' count so ControllaESalvaNumeroAllegati can compare it later, and the label is then recounted
    ''' from TabellaAllegati.
    ''' </summary>
    Public Sub CaricaMemo()

        Dim C As New OleDbCommand

        g_Comando = "Select * FROM TabellaMemo WHERE Indice = " & Val(IndiceMemo.Text) & " "

        C.CommandText = g_Comando
        C.Connection = ConnessioneDB

        Dim R As OleDbDataReader
        R = C.ExecuteReader
        If R.HasRows = True Then
            R.Read()
            Me.Data.Text = FormatDateTime(R.Item("Data"), DateFormat.ShortDate)
            Me.Descrizione.Text = R.Item("Descrizione")
            Me.Eseguita.Checked = Converti10(R.Item("Eseguita"))
            Me.NumeroAllegatiMemo.Text = R.Item("NumeroAllegati")
        End If
        R.Close()

        AggiornaLabelAllegati()

        ' Puts the caret after the last character so typing continues the existing text.
        Me.Descrizione.SelectionStart = Len(Me.Descrizione.Text)
    End Sub

    Public Sub PulisciCampi()
        Me.IndiceMemo.Text = ""
        Me.Data.Text = ""
        Me.Descrizione.Text = ""
        Me.Eseguita.Checked = False
        Me.NumeroAllegatiMemo.Text = ""
    End Sub

    ''' <summary>
    ''' The current date seeds the calendar dialog through g_DataSelezionata. An empty result keeps
    ''' the old date, and On Error Resume Next swallows any error raised while the dialog runs.
    ''' </summary>
    Private Sub DataRiferimentoInventario_DoubleClick(sender As Object, e As EventArgs) Handles Data.DoubleClick
        On Error Resume Next
        g_DataSelezionata = Me.Data.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Me.Data.Text = g_DataSelezionata
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' The text is normalized by ConvertiInData, and anything IsDateCris still rejects becomes
    ''' today, so the box never keeps an unparsable date after losing focus.
    ''' </summary>
    Private Sub DataRiferimentoInventario_LostFocus(sender As Object, e As EventArgs) Handles Data.LostFocus
        Me.Data.Text = ConvertiInData(Me.Data.Text)
        If IsDateCris(Me.Data.Text) = False Then Me.Data.Text = FormatDateTime(Now.Date, DateFormat.ShortDate)
    End Sub
    ''' <summary>
    ''' Checks the date first, then a non-blank description. An existence query on Indice chooses
    ''' between an UPDATE, which asks for confirmation, and an INSERT. An empty IndiceMemo is looked
    ''' up as index 0.
    ''' </summary>
    Private Sub SalvaMemo_Click(sender As Object, e As EventArgs) Handles SalvaMemo.Click
        Dim C As New OleDbCommand
        If IsDateCris(Data.Text) = False Then
            MsgBox("Attenzione valorizzare la data in modo corretto!", MsgBoxStyle.Critical)
            Data.Focus()
        Else
            If Trim(Descrizione.Text) = "" Then
                MsgBox("Attenzione valorizzare la descrizione della memo!", MsgBoxStyle.Critical)
                Descrizione.Focus()
            Else
                ' The attachment count comes from the Allegati button caption, which
                ' AggiornaLabelAllegati sets, not from NumeroAllegatiMemo.
                Dim NumeroAllegati As Integer = Val(ConvertiInNumero(Allegati.Text))
                g_Comando = "Select Indice FROM TabellaMemo where Indice = " & Val(IndiceMemo.Text) & " "

                C.CommandText = g_Comando
                C.Connection = ConnessioneDB

                Dim R As OleDbDataReader
                R = C.ExecuteReader
                Dim Inseriscimemo As Boolean
                If R.HasRows = True Then
                    If MsgBox("Attenzione modificare la memo selezionata?", vbQuestion + vbYesNo) = vbNo Then
                        R.Close()
                        Exit Sub
                    End If

                    g_Comando = "UPDATE TabellaMemo SET "
                    g_Comando = g_Comando & "Data = ?, "
                    g_Comando = g_Comando & "Descrizione = ?, "
                    ' Boolean.GetHashCode gives 1 for True and 0 for False, so the checkbox is
                    ' stored as 1 or 0. The same applies in the INSERT branch.
                    g_Comando = g_Comando & "Eseguita = " & Eseguita.Checked.GetHashCode & ", "
                    g_Comando = g_Comando & "NumeroAllegati = " & NumeroAllegati & " "
                    g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceMemo.Text) & " "
                    Inseriscimemo = False
                Else
                    g_Comando = "INSERT INTO TabellaMemo (Data, Descrizione, Eseguita, NumeroAllegati) "
                    g_Comando = g_Comando & "VALUES ("
                    g_Comando = g_Comando & "?, "
                    g_Comando = g_Comando & "?, "
                    g_Comando = g_Comando & "" & Eseguita.Checked.GetHashCode & ", "
                    g_Comando = g_Comando & "" & NumeroAllegati & " "
                    g_Comando = g_Comando & ")"
                    Inseriscimemo = True
                End If

                ' The reader has to be closed before command C runs its next statement on the same
                ' connection.
                R.Close()

                C.CommandText = g_Comando
                C.Connection = ConnessioneDB
                ' OleDb placeholders are positional, so Data must be added before Descrizione to
                ' match the order of the "?" marks in both the UPDATE and the INSERT text.
                ' DateValue keeps only the date part.
                C.Parameters.Add("?", OleDbType.Date).Value = DateValue(Data.Text)
                C.Parameters.AddWithValue("?", Trim(Descrizione.Text))

                C.ExecuteNonQuery()
                ' The parameters are cleared so the identity query that follows sends none.
                C.Parameters.Clear()
                C.Dispose()

                If Inseriscimemo = True Then
                    ' The new memo's ID is read back as the last identity generated on this
                    ' connection. Writing it into IndiceMemo switches the window to "Modifica" mode.
                    g_Comando = "SELECT @@IDENTITY"

                    C.CommandText = g_Comando
                    C.Connection = ConnessioneDB

                    Dim NuovoIndice As Object = C.ExecuteScalar
                    If NuovoIndice IsNot Nothing AndAlso IsDBNull(NuovoIndice) = False Then
                        IndiceMemo.Text = CLng(NuovoIndice)
                    End If
                End If

                ' Tells the calling window that its memo list needs reloading.
                g_MemoInseritaModificata = True

                If g_DisabilitaLogOperazioni = False Then
                    If Inseriscimemo = True Then
                        ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Creazione memo (ID: " & IndiceMemo.Text & ")", False)
                    Else
                        ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Modifica memo (ID: " & IndiceMemo.Text & ")", False)
                    End If
                End If

                F_MsgBox.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes only when the caption count differs from the stored one. For example, a caption count
    ''' of 2 against a stored 1 sets NumeroAllegati to 2. When the index is 0, the UPDATE targets
    ''' Indice 0.
    ''' </summary>
    Public Sub ControllaESalvaNumeroAllegati()
        Dim C As New OleDbCommand

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++ Se i file sono stati inseriti o cancellati, aggiorna in database       ++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        If Val(ConvertiInNumero(Allegati.Text)) <> Val(NumeroAllegatiMemo.Text) Then
            g_Comando = "UPDATE TabellaMemo SET "
            g_Comando = g_Comando & "NumeroAllegati = " & Val(ConvertiInNumero(Allegati.Text)) & " "
            g_Comando = g_Comando & "WHERE Indice = " & Val(IndiceMemo.Text) & " "

            C.CommandText = g_Comando
            C.Connection = ConnessioneDB

            C.ExecuteNonQuery()
            C.Dispose()
            g_MemoInseritaModificata = True
        End If

    End Sub

    ''' <summary>
    ''' Leaves at once when no memo is loaded, and asks for confirmation before deleting.
    ''' </summary>
    Private Sub CancellaMemo_Click(sender As Object, e As EventArgs) Handles CancellaMemo.Click
        Dim C As New OleDbCommand

        If Val(IndiceMemo.Text) = 0 Then
            Exit Sub
        End If


        If MsgBox("Cancellare la memo?", vbQuestion + vbYesNo) = vbNo Then
            Exit Sub
        End If

        g_Comando = "DELETE From TabellaMemo Where Indice = " & Val(IndiceMemo.Text) & ""

        C.CommandText = g_Comando
        C.Connection = ConnessioneDB

        C.ExecuteNonQuery()
        C.Dispose()

        ' Must run before PulisciCampi, because CancellaAllegati reads IndiceMemo,
        ' PercorsoAllegatiDocumento and the Allegati caption, all of which are still set at this
        ' point.
        CancellaAllegati()

        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, DateTime.Now, "Cancellazione memo (ID: " & IndiceMemo.Text & ")", False)

        PulisciCampi()
        g_MemoInseritaModificata = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Central mode switch. A saved memo with index 42 gets the folder PercorsoAllegati\Memo\42.
    ''' Attachments stay disabled while the index is 0, so files cannot be attached before the memo
    ''' has a row.
    ''' </summary>
    Private Sub IndiceMemo_TextChanged(sender As Object, e As EventArgs) Handles IndiceMemo.TextChanged
        If Val(IndiceMemo.Text) = 0 Then
            PercorsoAllegatiDocumento = ""
            Allegati.Enabled = False
        Else
            PercorsoAllegatiDocumento = PercorsoAllegati & "\Memo\" & Val(IndiceMemo.Text)
            Allegati.Enabled = True
        End If

        If Val(Me.IndiceMemo.Text) = 0 Then
            Me.CancellaMemo.Enabled = False
            Me.SalvaMemo.Text = "Crea"
        Else
            Me.CancellaMemo.Enabled = True
            Me.SalvaMemo.Text = "Modifica"
        End If
    End Sub

    ''' <summary>
    ''' Resets the caption and image to the empty state, then shows the count and the filled image
    ''' when at least one attachment row exists.
    ''' </summary>
    Public Sub AggiornaLabelAllegati()
        Dim NumeroAllegati As Integer = 0

        Me.Allegati.Text = "Allegati ..."
        Me.Allegati.Image = Me.ImmagineAllegati1.Image

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        '++ Aggiornamento immagine allegati se documento contiene allegati                        ++
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        NumeroAllegati = ContaNumeroAllegati(Val(IndiceMemo.Text))
        If NumeroAllegati > 0 Then
            Me.Allegati.Text = "Allegati (" & NumeroAllegati & ")"
            Me.Allegati.Image = Me.ImmagineAllegati.Image
        Else
            Me.Allegati.Text = "Allegati ..."
            Me.Allegati.Image = Me.ImmagineAllegati1.Image
        End If

    End Sub

    ''' <summary>
    ''' Counts the TabellaAllegati rows of type 'Memo' whose IndiceAssociato equals the index in
    ''' IndiceMemo. In cloud mode the query first passes through TraduciQueryPerSQL. A DBNull value
    ''' or no rows at all gives 0.
    ''' </summary>
    Public Function ContaNumeroAllegati(IndiceDocumentoTMP As Long) As Integer
        Dim C As New OleDbCommand

        Dim Query = " select count(*) as SommaFile from TabellaAllegati where IndiceAssociato = " & Val(IndiceMemo.Text) & " and Tipo = 'Memo'"
        If g_ArchivioinCloud = True Then
            Query = TraduciQueryPerSQL(Query)
        End If
        C.CommandText = Query

        C.Connection = ConnessioneDB

        Dim R As OleDbDataReader
        R = C.ExecuteReader
        If R.HasRows = True Then
            R.Read()
            If IsDBNull(R.Item("SommaFile")) = False Then
                ContaNumeroAllegati = R.Item("SommaFile")
            Else
                ContaNumeroAllegati = 0
            End If
        Else
            ContaNumeroAllegati = 0
        End If
        R.Close()
    End Function

    ''' <summary>
    ''' g_ChiChiamaFinestraAllegati tells the attachment window which kind of record is calling. The
    ''' window opens modally, so the recount runs only after it closes.
    ''' </summary>
    Private Sub Allegati_Click(sender As Object, e As EventArgs) Handles Allegati.Click
        g_ChiChiamaFinestraAllegati = "Memo"
        F_Allegati.ShowDialog()
        AggiornaLabelAllegati()
    End Sub

    ''' <summary>
    ''' Does nothing when the caption shows no attachments. Access removes the local folder
    ''' recursively, SQLServerLocale removes no files, and inCloud deletes each file on the FTP
    ''' server by name and then its folder. The TabellaAllegati rows are deleted for every type that
    ''' gets past the caption check.
    ''' </summary>
    Sub CancellaAllegati()
        Dim C As New OleDbCommand
        Dim C2 As New OleDbCommand
        If Me.Allegati.Text = "Allegati ..." Then
            Exit Sub
        End If
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                If Exists(PercorsoAllegatiDocumento) Then Delete(PercorsoAllegatiDocumento, True)
            Case "SQLServerLocale"
            Case "inCloud"
                g_Comando = " select * from TabellaAllegati where IndiceAssociato = " & Val(IndiceMemo.Text) & " and Tipo = 'Memo'"
                g_Comando = TraduciQueryPerSQL(g_Comando)

                C.CommandText = g_Comando
                C.Connection = ConnessioneDB

                Dim R As OleDbDataReader
                R = C.ExecuteReader
                If R.HasRows = True Then
                    While R.Read
                        ' Each file is deleted separately before the folder, using the Nome column
                        ' for its name under the memo's FTP folder.
                        DeleteFileFTP((URLGeneraleFTP & "/" & g_CloudCode & "/Memo/" & Val(IndiceMemo.Text) & "/" & R.Item("Nome")), UserFTP, PasswordFTP)
                    End While
                End If
                R.Close()
                DeleteCartellaFTP((URLGeneraleFTP & "/" & g_CloudCode & "/Memo/" & Val(IndiceMemo.Text)), UserFTP, PasswordFTP)
        End Select

        g_Comando = "DELETE from TabellaAllegati where IndiceAssociato = " & Val(IndiceMemo.Text) & " and Tipo = 'Memo'"

        C2.CommandText = g_Comando
        C2.Connection = ConnessioneDB

        C2.ExecuteNonQuery()
        C2.Dispose()
    End Sub

    ''' <summary>
    ''' Sends an FTP delete-file request with the given credentials. A malformed URL or a server
    ''' error is caught and ignored, so one missing file does not stop the loop in CancellaAllegati.
    ''' The response is closed in Finally whenever one was obtained.
    ''' </summary>
    Public Sub DeleteFileFTP(URL As String, bk As String, pw As String)
        Dim ftpRequest As System.Net.FtpWebRequest = Nothing
        Dim ftpResponse As System.Net.FtpWebResponse = Nothing

        Try
            ftpRequest = Net.WebRequest.Create(URL)
            ftpRequest.Credentials = New Net.NetworkCredential(bk, pw)
            ftpRequest.Method = Net.WebRequestMethods.Ftp.DeleteFile
            ftpResponse = ftpRequest.GetResponse()
        Catch ex As UriFormatException
        Catch Ex As Net.WebException
        Finally
            If ftpResponse IsNot Nothing Then ftpResponse.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as DeleteFileFTP but with the remove-directory method. Failures are ignored in
    ''' the same way.
    ''' </summary>
    Public Sub DeleteCartellaFTP(URL As String, bk As String, pw As String)
        Dim ftpRequest As System.Net.FtpWebRequest = Nothing
        Dim ftpResponse As System.Net.FtpWebResponse = Nothing

        Try
            ftpRequest = Net.WebRequest.Create(URL)
            ftpRequest.Credentials = New Net.NetworkCredential(bk, pw)
            ftpRequest.Method = Net.WebRequestMethods.Ftp.RemoveDirectory
            ftpResponse = ftpRequest.GetResponse()
        Catch ex As UriFormatException
        Catch Ex As Net.WebException
        Finally
            If ftpResponse IsNot Nothing Then ftpResponse.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The enabled state picks the icon and text colour: enabled uses ImmagineAllegati1 with black
    ''' text, disabled uses ImmagineAllegati0 with white text.
    ''' </summary>
    Private Sub Allegati_EnabledChanged(sender As Object, e As EventArgs) Handles Allegati.EnabledChanged
        If Me.Allegati.Enabled Then
            Me.Allegati.Image = Me.ImmagineAllegati1.Image
            Me.Allegati.ForeColor = Color.Black
        Else
            Me.Allegati.Image = Me.ImmagineAllegati0.Image
            Me.Allegati.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Same icon and colour swap as for Allegati, applied to the delete button.
    ''' </summary>
    Private Sub CancellaMemo_EnabledChanged(sender As Object, e As EventArgs) Handles CancellaMemo.EnabledChanged
        If Me.CancellaMemo.Enabled Then
            Me.CancellaMemo.Image = Me.ImmagineCancella1.Image
            Me.CancellaMemo.ForeColor = Color.Black
        Else
            Me.CancellaMemo.Image = Me.ImmagineCancella0.Image
            Me.CancellaMemo.ForeColor = Color.White
        End If
    End Sub

    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub
End Class
