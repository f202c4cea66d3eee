Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    Private Sub AggiornaSistuazioneCodiceRimozionePubblicita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiornaSistuazioneCodiceRimozionePubblicita.Click
        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Attenzione connessione ad internet non presente, impossibile effettuare l'operazione!", vbOKOnly + vbCritical)
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.WebBrowser1.Navigate(PaginaHtmlAttivazione & Trim(g_CodiceLicenzaInDB))
        Me.WebBrowser2.Navigate("https://servizi.example/services/data/")
        ' The loop pumps window messages so that WebBrowser1_DocumentCompleted can run on this
        ' thread and set PaginaCaricata. Without Application.DoEvents the flag could never change
        ' and the loop would never exit. The loop waits only for WebBrowser1; nothing here waits
        ' for WebBrowser2.
        While PaginaCaricata = False
            Application.DoEvents()
        End While
        Dim sCarattere As String
        Dim DataScadenzaLicenzaServerPHP As String = ""
        Dim DataScadenzaLicenzaAttualeClienteDaSistemare As String = ""
        Dim sMeseLavorato As Integer = 1
        Dim TestoAccumulo As String = ""
        ' The activation page text is trimmed and passed through PulisciStringaAttivazione before
        ' parsing, so the parser sees only what that function leaves. It expects
        ' semicolon-separated fields: client name, the value stored as DaSistemarePIVA, the server
        ' expiry date and the client's current expiry date.
        Dim StringaDaControllare As String = PulisciStringaAttivazione(Trim(Me.WebBrowser1.DocumentText.ToString))
        Dim NomeClientePerAttivazione As String = ""
        Dim DaSistemarePIVA As String = ""
        Dim nStart As Integer
        ' The loop walks the string one character at a time and collects characters until it meets
        ' a ';'. Reaching the final character also closes the current field, so a response such as
        ' "N;P;D1;D2;" fills all four fields, and its last ';' closes the fourth.
        For nStart = 1 To StringaDaControllare.Length
            sCarattere = Mid(StringaDaControllare, nStart, 1)
            If sCarattere <> ";" And nStart < StringaDaControllare.Length Then
                TestoAccumulo = TestoAccumulo & sCarattere
            Else
                ' sMeseLavorato counts the fields closed so far and decides where the collected
                ' text goes. A fifth separator reaches Case Else and jumps straight to Rinnova, so
                ' any later fields are ignored. A response with fewer than four fields leaves the
                ' missing variables as empty strings.
                Select Case sMeseLavorato
                    Case 1
                        NomeClientePerAttivazione = TestoAccumulo
                    Case 2
                        DaSistemarePIVA = TestoAccumulo
                    Case 3
                        DataScadenzaLicenzaServerPHP = TestoAccumulo
                    Case 4
                        DataScadenzaLicenzaAttualeClienteDaSistemare = TestoAccumulo
                    Case Else
                        GoTo Rinnova
                End Select
                TestoAccumulo = ""
                sMeseLavorato = sMeseLavorato + 1
            End If
        Next
Rinnova:
        ' Nothing can be computed without a valid server date, so the procedure stops here and
        ' restores the cursor. This covers an empty or missing third field.
        If IsDateCris(DataScadenzaLicenzaServerPHP) = False Then
            MsgBox("Attenzione, si sono verificati problemi durante la procedura di aggiornamento della licenza, ritentare in un secondo momento!", vbOKOnly + vbCritical)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        Dim DatAamgumento As String = ""
        ' When the client's current expiry is a valid date and one year after it falls later than
        ' the server date, the surplus days are carried over. For example, if that point lies 92
        ' days after the server date, the new expiry is the server date plus one year plus 92
        ' days. Otherwise the result is simply the server date plus one year.
        If IsDateCris(DataScadenzaLicenzaAttualeClienteDaSistemare) = True Then
            If DateAdd(DateInterval.Year, 1, DateValue(DataScadenzaLicenzaAttualeClienteDaSistemare)) > DateValue(DataScadenzaLicenzaServerPHP) Then
                Dim DifferenzaGiorni As Integer = DateDiff(DateInterval.Day, DateValue(DataScadenzaLicenzaServerPHP), DateAdd(DateInterval.Year, 1, DateValue(DataScadenzaLicenzaAttualeClienteDaSistemare)))
                DatAamgumento = DateAdd(DateInterval.Day, DifferenzaGiorni, DateAdd(DateInterval.Year, 1, DateValue(DataScadenzaLicenzaServerPHP)))
            Else
                DatAamgumento = DateAdd(DateInterval.Year, 1, DateValue(DataScadenzaLicenzaServerPHP))
            End If
        Else
            DatAamgumento = DateAdd(DateInterval.Year, 1, DateValue(DataScadenzaLicenzaServerPHP))
        End If
        ' The computed value is a string produced from a date, so it is checked again before it is
        ' compared with the stored expiry and written.
        If IsDateCris(DatAamgumento) = False Then
            MsgBox("Attenzione, si sono verificati problemi durante la procedura di aggiornamento della licenza, ritentare in un secondo momento!", vbOKOnly + vbCritical)
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        ' If the computed expiry is no later than the expiry already stored in
        ' g_DataScadenzaLicenzaInDB, no renewal has been recorded yet. The user is then offered
        ' the purchase through AcquistaLicenzaNEW instead of having the license rewritten.
        If DateValue(DatAamgumento) <= CDate(g_DataScadenzaLicenzaInDB) Then
            If MsgBox("Attenzione, il rinnovo non è stato ancora effettuato, procedere ora?", vbYesNo + vbQuestion) = vbNo Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            AcquistaLicenzaNEW()
            Exit Sub
        End If
        ' Persisting happens in this order: the second parsed field, then the license code with
        ' the new expiry, then the text of the WebBrowser2 page as the current date.
        ' CaricaParametri then reloads settings so that AggiornaSituazioneGroupBoxMenu sees the
        ' new values.
        ScriviPivaInConfigurazioni(True, DaSistemarePIVA)
        ScriviLicenza(Trim(g_CodiceLicenzaInDB), DatAamgumento)
        ScriviDataOdiernaSuDB(False, Trim(Me.WebBrowser2.DocumentText.ToString))
        CaricaParametri()
        Application.DoEvents()
        Call AggiornaSituazioneGroupBoxMenu()

        ' The flag is set to True immediately before the test, so VerificaLicenza runs on every
        ' successful update.
        Dim CheckAutoAttivationConnectionServer As Boolean = True
        If CheckAutoAttivationConnectionServer = True Then
            Call FunzioniGenerali.VerificaLicenza("DaDatabase", "", "")
        Else
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Chr(10) & Chr(13) splits the message over two lines. After the user confirms, the End
        ' statement terminates the whole application, which is why the message asks for a restart.
        MsgBox("Aggiornamento avvenuto con successo!" & Chr(10) & Chr(13) & "Riavviare Sollerix ...", vbOKOnly + vbInformation)
        End

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' Setting this flag releases the wait loop in
        ' AggiornaSistuazioneCodiceRimozionePubblicita_Click.
        PaginaCaricata = True

    End Sub

    Private Sub LogoAziendale_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogoAziendale.DoubleClick

        ' The flag blocks re-entry while the file dialog or the save is still in progress. A
        ' second double-click in that window does nothing.
        If NonFareDoppioClickSelezioneLogoAziendale = True Then Exit Sub

        NonFareDoppioClickSelezioneLogoAziendale = True

        Me.OpenFileDialog1.Filter = "File immagine|*.bmp;*.jpg;*.png|Tutti i file|*.*"
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Title = "Seleziona immagine ..."
        Me.OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The picture box shows the chosen file from its path right away, before the bytes are
            ' written to the databases.
            Me.LogoAziendale.ImageLocation = Me.OpenFileDialog1.FileName
            Me.Cursor = Cursors.WaitCursor
            Try
                SalvaImmagineLogoAziendale(Me.OpenFileDialog1.FileName)
            Catch ex As Exception
                ' SalvaImmagineLogoAziendale opens the shared ConnessioneDBLSollerix. It is closed
                ' here if an error left it open, so that later calls to Open on it do not fail.
                If ConnessioneDBLSollerix.State = ConnectionState.Open Then ConnessioneDBLSollerix.Close()
                MessageBox.Show("Errore: " & ex.Message)
            End Try
            Me.Cursor = Cursors.Default
        End If

        ' The guard is cleared on every path through the handler, including a cancelled dialog and
        ' a failed save.
        NonFareDoppioClickSelezioneLogoAziendale = False

    End Sub

    ''' <summary>
    ''' Stores the chosen file as the company logo. The existing logo rows for the current database
    ''' name are deleted from both databases, one new row holding the file bytes is inserted into
    ''' each, the change is logged, and AggiornaIndiciImmagineLogoAziendale records the new row's
    ''' Indice in the configuration tables. ConnessioneDBLSollerix must be closed on entry, because
    ''' it is opened here unconditionally.
    ''' </summary>
    Public Sub SalvaImmagineLogoAziendale(ByVal PercorsoImmagineTMP As String)


        Dim CmdTmpEliminazione As New OleDbCommand
        Dim CmdTmpEliminazioneDBL As New OleDbCommand
        Dim Eliminazione As String

        ConnessioneDBLSollerix.Open()

        Try
        ' The row key follows a three-way choice repeated throughout this class: cloud plus local
        ' SQL uses g_NomeDatabaseSQLLocale, cloud alone uses g_NomeDataBaseinCloud, and otherwise
        ' g_DBNome is used. Single quotes are doubled so the name stays inside the SQL literal.
        If g_ArchivioinCloud = True Then
            If g_ArchivioSQLLocale = True Then
                Eliminazione = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
            Else
                Eliminazione = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
            End If
        Else
            Eliminazione = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
        End If

        CmdTmpEliminazione.CommandText = Eliminazione
        ' ConnessioneDB is not opened in this method, so it must already be open when this runs;
        ' ExecuteNonQuery fails on a closed connection.
        CmdTmpEliminazione.Connection = ConnessioneDB
        CmdTmpEliminazione.ExecuteNonQuery()
        CmdTmpEliminazione.Dispose()

        If g_ArchivioinCloud = True Then
            If g_ArchivioSQLLocale = True Then
                Eliminazione = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
            Else
                Eliminazione = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
            End If
        Else
            Eliminazione = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
        End If

        CmdTmpEliminazione.CommandText = Eliminazione
        ' The same delete is repeated on the local connection, so neither database keeps an older
        ' logo row for this name.
        CmdTmpEliminazione.Connection = ConnessioneDBLSollerix
        CmdTmpEliminazione.ExecuteNonQuery()
        CmdTmpEliminazione.Dispose()

        ' The whole file is read into a byte array sized to its length, so an empty file gives a
        ' zero-length array.
        Dim Immagine As New System.IO.FileStream(PercorsoImmagineTMP, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim Buffer(Immagine.Length - 1) As Byte

        Dim sSQL As String

        Immagine.Read(Buffer, 0, Convert.ToInt32(Immagine.Length))  ' Lo leggo in ADO NET
        Immagine.Close()

        If g_ArchivioinCloud = True Then
            If g_ArchivioSQLLocale = True Then
                sSQL = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
            Else
                sSQL = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
            End If
        Else
            sSQL = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
        End If


        ' Creo la connessione

        Dim objConnectione As New OleDbConnection(g_StringaConnessioneDB)

        ' The first insert goes through a separate connection built from g_StringaConnessioneDB,
        ' not through the shared ConnessioneDB object.
        Try
            If objConnectione.State <> ConnectionState.Open Then
                objConnectione.Open()
            End If

            ' Creo un Data Adapter per le operazioni con il DB, dammi tutto passami la stringa e dove devi interagire

            Dim objDataAdapter As New OleDbDataAdapter(sSQL, objConnectione)

            ' Creo il command Builder, oggetto per le operazioni di aggiornamento, inserimento, cancellazione.

            Dim objCommandBuilder As New OleDbCommandBuilder(objDataAdapter)

            ' Creo un oggetto DataSet per mantenere le informazioni in locale e aggiungere o modificare a questo pezzo e poi faccio il push con DA

            Dim objDS As New DataSet

            ' Riempio il DS utilizzando il DA

            objDataAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            ' AddWithKey loads key information together with the columns, which lets the command
            ' builder generate commands for this SELECT. Because the rows were just deleted, the
            ' fill returns an empty table whose schema is used for the new row.
            objDataAdapter.Fill(objDS, "TabellaLogoAziendale")

            ' Creo un Data Row

            Dim objDataRow As DataRow

            ' Salvo l immagine nel tabella temporanea

            ' inizo la modifica nella DataTable

            objDataRow = objDS.Tables("TabellaLogoAziendale").NewRow     ' riga nulla

            ' Only Immagine and NomeDatabase are set. Indice is left to the database, and
            ' AggiornaIndiciImmagineLogoAziendale reads it back afterwards. NomeDatabase uses the
            ' same name as the WHERE clauses, so later lookups find this row.
            objDataRow.Item("Immagine") = Buffer            'Campo immagine (Buffer) in questo caso

            If g_ArchivioinCloud = True Then
                If g_ArchivioSQLLocale = True Then
                    objDataRow.Item("NomeDatabase") = g_NomeDatabaseSQLLocale
                Else
                    objDataRow.Item("NomeDatabase") = g_NomeDataBaseinCloud
                End If
            Else
                objDataRow.Item("NomeDatabase") = g_DBNome
            End If

            objDS.Tables("TabellaLogoAziendale").Rows.Add(objDataRow)

            ' con il push mando le modifiche nel database

            objDataAdapter.Update(objDS, "TabellaLogoAziendale")

        Catch ex As Exception
            ' Errors are only shown and not rethrown, so the second insert and the index update
            ' still run after a failure here.
            MessageBox.Show("Errore: " & ex.Message)
        Finally
            If Not objConnectione Is Nothing Then
                If objConnectione.State = ConnectionState.Open Then objConnectione.Close()
                objConnectione.Dispose()
            End If
        End Try

        Application.DoEvents()

        ' The file is read again to build an independent buffer for the second database.
        Dim Immagine1 As New System.IO.FileStream(PercorsoImmagineTMP, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)
        Dim Buffer1(Immagine1.Length - 1) As Byte

        Dim sSQL1 As String

        Immagine1.Read(Buffer1, 0, Convert.ToInt32(Immagine1.Length))  ' Lo leggo in ADO NET
        Immagine1.Close()

        If g_ArchivioinCloud = True Then
            If g_ArchivioSQLLocale = True Then
                sSQL1 = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
            Else
                sSQL1 = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
            End If
        Else
            sSQL1 = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
        End If

        ' Creo la connessione

        Dim objConnectioneDBL2 As New OleDbConnection(StringaConnessioneDBLSollerix)

        ' The local copy is written through its own connection built from
        ' StringaConnessioneDBLSollerix, while the shared ConnessioneDBLSollerix opened above is
        ' still open.
        Try
            If objConnectioneDBL2.State <> ConnectionState.Open Then
                objConnectioneDBL2.Open()
            End If

            ' Creo un Data Adapter per le operazioni con il DB, dammi tutto passami la stringa e dove devi interagire

            Dim objDataAdapter2 As New OleDbDataAdapter(sSQL1, objConnectioneDBL2)

            ' Creo il command Builder, oggetto per le operazioni di aggiornamento, inserimento, cancellazione.

            Dim objCommandBuilder2 As New OleDbCommandBuilder(objDataAdapter2)

            ' Creo un oggetto DataSet per mantenere le informazioni in locale e aggiungere o modificare a questo pezzo e poi faccio il push con DA

            Dim objDS2 As New DataSet

            ' Riempio il DS utilizzando il DA

            objDataAdapter2.MissingSchemaAction = MissingSchemaAction.AddWithKey
            objDataAdapter2.Fill(objDS2, "TabellaLogoAziendale")

            ' Creo un Data Row

            Dim objDataRow2 As DataRow

            ' Salvo l immagine nel tabella temporanea

            ' inizo la modifica nella DataTable

            objDataRow2 = objDS2.Tables("TabellaLogoAziendale").NewRow     ' riga nulla

            objDataRow2.Item("Immagine") = Buffer1            'Campo immagine (Buffer) in questo caso

            If g_ArchivioinCloud = True Then
                If g_ArchivioSQLLocale = True Then
                    objDataRow2.Item("NomeDatabase") = g_NomeDatabaseSQLLocale
                Else
                    objDataRow2.Item("NomeDatabase") = g_NomeDataBaseinCloud
                End If
            Else
                objDataRow2.Item("NomeDatabase") = g_DBNome
            End If

            objDS2.Tables("TabellaLogoAziendale").Rows.Add(objDataRow2)

            ' con il push mando le modifiche nel database

            objDataAdapter2.Update(objDS2, "TabellaLogoAziendale")

        Catch ex As Exception
            MessageBox.Show("Errore: " & ex.Message)
        Finally
            If Not objConnectioneDBL2 Is Nothing Then
                If objConnectioneDBL2.State = ConnectionState.Open Then objConnectioneDBL2.Close()
                objConnectioneDBL2.Dispose()
            End If
        End Try

        Finally
            ' Closing the shared connection here is required before the call below, because
            ' AggiornaIndiciImmagineLogoAziendale calls Open on it without checking its state.
            If ConnessioneDBLSollerix.State = ConnectionState.Open Then ConnessioneDBLSollerix.Close()
        End Try

        ' The log entry is written even if one of the inserts above reported an error.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica sezione logo (selezionata nuova immagine)", False)

        Application.DoEvents()

        AggiornaIndiciImmagineLogoAziendale()

    End Sub

    ''' <summary>
    ''' Copies the Indice of the current logo row into IndiceLogoAziendale of the configuration row
    ''' with Indice = 1, in both databases. The value is read only from ConnessioneDB and written to
    ''' both sides; that is what makes AggiornaLogoSuDBL later find the two values equal. For
    ''' example, a main row with Indice 42 sets both configurations to 42.
    ''' </summary>
    Sub AggiornaIndiciImmagineLogoAziendale()

        Dim cmdAggiornamento As New OleDbCommand
        Dim cmdAggiornamentoLocale As New OleDbCommand
        Dim TmpStringaRicerca As String

        ' The shared local connection is opened without checking its state, so callers close it
        ' first. This method closes it on both of its exit paths.
        ConnessioneDBLSollerix.Open()

        Dim IndiceImmagine As Long

        If g_ArchivioinCloud = True Then
            If g_ArchivioSQLLocale = True Then
                TmpStringaRicerca = "Select * from TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
            Else
                TmpStringaRicerca = "Select * from TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
            End If
        Else
            TmpStringaRicerca = "Select * from TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
        End If

        cmdAggiornamento.CommandText = TmpStringaRicerca
        cmdAggiornamento.Connection = ConnessioneDB
        Dim drTmpAggiornamento As OleDb.OleDbDataReader = cmdAggiornamento.ExecuteReader

        ' Only the first matching row is read. With no row, IndiceImmagine keeps its default of 0,
        ' which triggers the early exit below.
        If drTmpAggiornamento.HasRows = True Then
            drTmpAggiornamento.Read()
            IndiceImmagine = drTmpAggiornamento.Item("Indice")
        End If
        drTmpAggiornamento.Close()

        ' A missing row or an Indice of zero or less leaves both configuration tables unchanged.
        If IndiceImmagine <= 0 Then
            ConnessioneDBLSollerix.Close()
            Exit Sub
        End If

        TmpStringaRicerca = "UPDATE TabellaConfigurazioni SET "
        TmpStringaRicerca = TmpStringaRicerca & "IndiceLogoAziendale = " & IndiceImmagine & " "
        TmpStringaRicerca = TmpStringaRicerca & "Where Indice = 1 "

        cmdAggiornamentoLocale.CommandText = TmpStringaRicerca
        cmdAggiornamentoLocale.Connection = ConnessioneDB
        cmdAggiornamentoLocale.ExecuteNonQuery()
        cmdAggiornamentoLocale.Dispose()

        TmpStringaRicerca = "UPDATE TabellaConfigurazioni SET "
        TmpStringaRicerca = TmpStringaRicerca & "IndiceLogoAziendale = " & IndiceImmagine & " "
        TmpStringaRicerca = TmpStringaRicerca & "Where Indice = 1 "

        cmdAggiornamentoLocale.CommandText = TmpStringaRicerca
        cmdAggiornamentoLocale.Connection = ConnessioneDBLSollerix
        cmdAggiornamentoLocale.ExecuteNonQuery()
        cmdAggiornamentoLocale.Dispose()

        ConnessioneDBLSollerix.Close()

    End Sub

    ''' <summary>
    ''' Displays the stored logo. It first calls AggiornaLogoSuDBL so the local database holds the
    ''' same logo as the main archive, then reads the Immagine bytes from the local database and
    ''' turns them into a Bitmap for LogoAziendale. Any error is swallowed, so the control keeps
    ''' whatever image it had.
    ''' </summary>
    Sub CaricaImmagineLogoAziendale()

        Dim sSQL As String
        If g_ArchivioinCloud = True Then
            If g_ArchivioSQLLocale = True Then
                sSQL = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
            Else
                sSQL = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
            End If
        Else
            sSQL = "SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
        End If

        ' Creo una connessione ADO.NET usando OleDb
        Dim conn As New OleDbConnection(StringaConnessioneDBLSollerix)

        AggiornaLogoSuDBL()

        Application.DoEvents()

        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            ' Definisco il comando su db.
            Dim comm As New OleDbCommand(sSQL, conn)

            ' Definisco un buffer di memoria
            Dim lenght As Integer = 300000
            ' This preallocated array is replaced by the column value at the assignment below, so
            ' its size places no limit on the image.
            Dim ReadBuffer(299999) As Byte ' Lo crea vuoto
            ' Eseguo il Comando
            Dim dr As OleDbDataReader = comm.ExecuteReader(CommandBehavior.SequentialAccess)

            ' Only the first matching row is used; with no row the picture is left unchanged.
            If dr.HasRows = True Then
                dr.Read()

                ' A null Immagine value cannot be converted to a byte array. The resulting
                ' exception ends up in the empty Catch, leaving the current picture as it is.
                ReadBuffer = dr.Item("Immagine")

                If ReadBuffer.Length > 0 Then
                    ' Creo uno stream per caricare i dati dal buffer
                    Dim MemoryStreamReader As New System.IO.MemoryStream(ReadBuffer, True)
                    ' The stream already wraps the same array, so writing it back leaves the
                    ' content unchanged but moves the position to the end. The rewind that follows
                    ' is needed for the Bitmap to read from the start.
                    MemoryStreamReader.Write(ReadBuffer, 0, ReadBuffer.Length)
                    MemoryStreamReader.Position = 0

                    Dim Immagine As New System.Drawing.Bitmap(MemoryStreamReader)
                    Me.LogoAziendale.Image = Immagine
                    MemoryStreamReader.Close()
                Else
                End If
            End If
        Catch ex As Exception

        Finally

            If Not conn Is Nothing Then

                If conn.State = ConnectionState.Open Then conn.Close()
                conn.Dispose()

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Keeps the local logo in step with the main archive. It compares IndiceLogoAziendale in the
    ''' configuration of ConnessioneDB with the one in the local database. Only when they differ
    ''' does it delete the local logo rows, copy the rows from SQL Server or the Access file into
    ''' the local database, and then call AggiornaIndiciImmagineLogoAziendale so both indexes match.
    ''' For example, main 42 and local 17 trigger a copy, while 42 and 42 skip it.
    ''' </summary>
    Sub AggiornaLogoSuDBL()

        Try
        Dim cmd As New OleDbCommand
        Dim cmdCancellazione As New OleDbCommand
        Dim ValoreTMPSQLAzienda As Integer
        Dim ValoreTMPSQLDatabaseLocale As Integer
        Dim TmpStringaRicerca As String

        TmpStringaRicerca = "Select IndiceLogoAziendale from TabellaConfigurazioni "

        cmd.CommandText = TmpStringaRicerca
        cmd.Connection = ConnessioneDB
        ' The query has no WHERE clause, so the value comes from the first row returned. A missing
        ' row or a null value leaves 0. ConnessioneDB must already be open.
        Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader

        If dr.HasRows = True Then
            dr.Read()

            If IsDBNull(dr.Item("IndiceLogoAziendale")) = False Then
                ValoreTMPSQLAzienda = dr.Item("IndiceLogoAziendale")
            Else
                ValoreTMPSQLAzienda = 0
            End If
        End If

        dr.Close()

        ' Unlike the other methods, this one opens the shared local connection only when it is
        ' closed.
        If ConnessioneDBLSollerix.State = ConnectionState.Closed Then ConnessioneDBLSollerix.Open()

        TmpStringaRicerca = "Select IndiceLogoAziendale from TabellaConfigurazioni "

        cmd.CommandText = TmpStringaRicerca
        cmd.Connection = ConnessioneDBLSollerix
        Dim drDatab As OleDb.OleDbDataReader = cmd.ExecuteReader

        If drDatab.HasRows = True Then
            drDatab.Read()

            If IsDBNull(drDatab.Item("IndiceLogoAziendale")) = False Then
                ValoreTMPSQLDatabaseLocale = drDatab.Item("IndiceLogoAziendale")
            Else
                ValoreTMPSQLDatabaseLocale = 0
            End If
        End If

        ' Equal values, including both being 0, mean the local copy is considered current and
        ' nothing is copied.
        If ValoreTMPSQLAzienda <> ValoreTMPSQLDatabaseLocale Then

            If g_ArchivioinCloud = True Then
                If g_ArchivioSQLLocale = True Then
                    TmpStringaRicerca = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'"
                Else
                    TmpStringaRicerca = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'"
                End If
            Else
                TmpStringaRicerca = "DELETE from TabellaLogoAziendale where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'"
            End If

            cmdCancellazione.CommandText = TmpStringaRicerca
            cmdCancellazione.Connection = ConnessioneDBLSollerix
            cmdCancellazione.ExecuteNonQuery()
            cmdCancellazione.Dispose()

            ' Copio da SQL a Database

            ' ***************** copio da sql o access *****************

            Dim dtTmpLavoro As New DataTable

            ' The source of the copy is chosen by the same flags as the row key. Cloud setups read
            ' from SQL Server, using either the local address and port or the cloud server
            ' settings; otherwise the Access file at DBPath is read through the Jet provider.
            If g_ArchivioinCloud = True Then

                Dim StringaConnessione As String

                If g_ArchivioSQLLocale = True Then
                    StringaConnessione = "Data Source=" & g_IndirizzoSQLLocale & "," & g_PortaSQLLocale & ";Initial Catalog=" & g_NomeDatabaseSQLLocale & ";User Id=" & g_UtenteSQLLocale & ";Password=" & g_PasswordSQLLocale & ";"
                Else
                    StringaConnessione = "Data Source=" & IPServerSQL & "; Initial Catalog=" & g_NomeDataBaseinCloud & "; User Id=" & UserServerSQL & ";Password=" & PasswordServerSQL & ";"
                End If

                Using ConnessioneSQL As New SqlConnection(StringaConnessione)
                    Dim cmdST As SqlCommand

                    If g_ArchivioSQLLocale = True Then
                        cmdST = New SqlCommand("SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDatabaseSQLLocale, "'", "''") & "'")
                    Else
                        cmdST = New SqlCommand("SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'")
                    End If

                    cmdST.Connection = ConnessioneSQL

                    Dim drtmp As SqlDataAdapter
                    drtmp = New SqlDataAdapter(cmdST)

                    ' With AcceptChangesDuringFill set to False, every filled row stays in the
                    ' Added state. Update at the end then treats each one as new and inserts it
                    ' into the local database.
                    drtmp.AcceptChangesDuringFill = False

                    drtmp.Fill(dtTmpLavoro)

                End Using

            Else

                Dim StringaConnessione As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & ";Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"

                Using ConnessioneAccessAzienda As New OleDbConnection(StringaConnessione)
                    Dim cmdST As OleDbCommand

                    cmdST = New OleDbCommand("SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'")
                    cmdST.Connection = ConnessioneAccessAzienda

                    Dim drtmp As OleDbDataAdapter
                    drtmp = New OleDbDataAdapter(cmdST)

                    drtmp.AcceptChangesDuringFill = False

                    ' The Access branch fills the same table in the same Added state, so the
                    ' insert step below does not depend on which source was used.
                    drtmp.Fill(dtTmpLavoro)

                End Using

            End If

            Dim StringaConnessioneNew As String = StringaConnessioneDBLSollerix

            Using ConnessioneAccessLocale As New OleDbConnection(StringaConnessioneNew)
                Dim cmdST As OleDbCommand

                If g_ArchivioinCloud = True Then
                    If g_ArchivioSQLLocale = True Then
                        cmdST = New OleDbCommand("SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & g_ArchivioSQLLocale & "'")
                    Else
                        cmdST = New OleDbCommand("SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_NomeDataBaseinCloud, "'", "''") & "'")
                    End If
                Else
                    cmdST = New OleDbCommand("SELECT * FROM TabellaLogoAziendale Where NomeDatabase = '" & Replace(g_DBNome, "'", "''") & "'")
                End If

                cmdST.Connection = ConnessioneAccessLocale

                Dim drtmp As OleDbDataAdapter = New OleDbDataAdapter(cmdST)

                ' The SELECT here only gives the command builder the table schema. The rows
                ' actually written come from dtTmpLavoro, not from this query.
                Dim cmdTMPupdatedrtmp As OleDbCommandBuilder = New OleDbCommandBuilder(drtmp)
                Dim cmdTmp As OleDbCommand

                ' The generated insert command is bound to the local connection and set explicitly
                ' as the InsertCommand. Update opens and closes that connection itself when it is
                ' closed.
                cmdTmp = cmdTMPupdatedrtmp.GetInsertCommand
                cmdTmp.Connection = ConnessioneAccessLocale
                drtmp.InsertCommand = cmdTmp
                drtmp.Update(dtTmpLavoro)

            End Using

            Application.DoEvents()

            ' The shared connection is closed before the call, because
            ' AggiornaIndiciImmagineLogoAziendale opens it unconditionally.
            ConnessioneDBLSollerix.Close()
            AggiornaIndiciImmagineLogoAziendale()

        End If

        dr.Close()
        drDatab.Close()
        Catch ex As Exception
            MessageBox.Show("Errore: " & ex.Message)
        Finally
            ' Whatever path was taken, the shared local connection is left closed, which keeps
            ' later Open calls on it from failing.
            If ConnessioneDBLSollerix.State = ConnectionState.Open Then ConnessioneDBLSollerix.Close()
        End Try

    End Sub

    Private Sub ImmagineBannerSmartphone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImmagineBannerSmartphone.Click

        ' An empty or blank link makes the click do nothing.
        If Trim(g_LinkAppPerSmartphone) = "" Then Exit Sub
        On Error Resume Next
        ' If ChromeInstallato returns a path, the link is opened with that executable; otherwise
        ' Process.Start passes the link to the system's default handler. On Error Resume Next
        ' silently ignores a failed launch.
        If ChromeInstallato() <> "" Then
            Process.Start(ChromeInstallato(), g_LinkAppPerSmartphone)
        Else
            Process.Start(g_LinkAppPerSmartphone)
        End If
        On Error GoTo 0

    End Sub

    Private Sub TabPageInfoSoftware_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageInfoSoftware.Enter

    End Sub

End Class
