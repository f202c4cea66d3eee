' Exports to a text file the email addresses of the registry records that match the form's search
' filters, one address per line, each followed by a semicolon. The click handler first checks that
' the grid has rows and that the product is activated. It then asks for a destination file, builds
' a SELECT on TabellaAnagrafiche from the same filter controls and reads it over the connection in
' ConnessioneDB. It writes Email1 and Email2 whenever FormatoEmailCorretto accepts them. Runtime
' errors jump to an On Error label: error 57 closes everything through ChiudiEsportazione and
' leaves, while any other error shows one warning and resumes at the next statement.
Imports System.Data.OleDb
Imports System.IO
Imports Sollerix.DichiarazioniGenerali
Imports Sollerix.FunzioniGenerali
Imports System.Linq


Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The SQL text is built in Query, which is not a local of this handler, so the last filter
    ''' string stays in that variable after the export ends.
    ''' </summary>
    Private Sub MailingListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MailingListToolStripMenuItem.Click
        ' Starts False and is set True by the error handler after the first non-57 error. The
        ' "completed with errors" warning therefore appears at most once, and the final success
        ' message is suppressed if any error occurred.
        Dim GiaVisualizzato As Boolean

        ' From here on, any runtime error jumps to the Errore label below, including errors from
        ' the dialog, the file, the query and the read loop.
        On Error GoTo Errore

        Dim Comando As New OleDbCommand


        'controllo che il db non sia vuoto
        If Griglia.RowCount = 0 Then
            ' Emptiness is judged from the grid's rows, not from the query run later, so a
            ' non-empty grid passes this check even if the rebuilt query returns nothing.
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' In the non-activated state the license form is closed and then reopened modally. The
        ' export is not performed in this call even if the license dialog changes the activation.
        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        Dim ReaderDati As OleDbDataReader

        Dim NomeFile As String
        Dim PercorsoFile As StreamWriter
        Dim RigaDaScrivere As String

        Dim CarattereSeparatore As String = ";"


        ' The bar's range is the grid row count, not the number of records the query will return;
        ' it is set again just before the query runs.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = "Mailing List"
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"

        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        ' Cancelling leaves before the cursor changes or any file is created, so nothing needs
        ' closing on this path.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            NomeFile = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        ' Refresh repaints the form so the wait cursor is visible before the blocking file
        ' creation and query.
        Cursor = Cursors.WaitCursor

        Refresh()

        'apro la connessione col file di testo
        PercorsoFile = File.CreateText(NomeFile)

        ' File.CreateText just above replaces any existing file of that name; an I/O failure there
        ' lands in the error handler, which treats number 57 as "file in use". The fixed "indice >
        ' 0" condition lets every filter below start with " and ".
        Query = "select * from TabellaAnagrafiche where indice > 0 "

        ' Each of these checkboxes adds its own Attiva condition independently of the other.
        If SoloAttivi.Checked = True Then
            Query = Query & " and Attiva = 1 "
        End If

        If SoloNonAttivi.Checked = True Then
            Query = Query & " and Attiva = 0 "
        End If

        ' When CercaIniziali is checked, every filled field becomes a prefix match on its column.
        ' When it is unchecked, the Else branch uses a contains match with like '%...%' instead.
        If CercaIniziali.Checked = True Then
            'controllo la tipologia di anagrafica
            If Tipologia.Text <> "Tutti" Then
                ' Only these four exact texts add a condition; any other text in Tipologia, like
                ' "Tutti", leaves the type unfiltered.
                If Tipologia.Text = "Clienti" Then Query = Query & " and Cliente = 1 "
                If Tipologia.Text = "Fornitori" Then Query = Query & " and Fornitore = 1 "
                If Tipologia.Text = "Vettori" Then Query = Query & " and Vettore = 1 "
                If Tipologia.Text = "Dipendenti" Then Query = Query & " and Dipendente = 1 "
            End If


            If Codice.Text <> "" Then
                ' Example: Codice "AB" appends " and left(Codice,2) = 'AB' ". The length comes
                ' from the raw text, while the compared literal is the text passed through
                ' ConvertiInStringa.
                Query = Query & " and left(Codice," & Len(Codice.Text) & ") = '" & ConvertiInStringa(Codice.Text) & "' "
            End If

            If RagioneSociale.Text <> "" Then
                Query = Query & " and left(RagioneSociale," & Len(RagioneSociale.Text) & ") = '" & ConvertiInStringa(RagioneSociale.Text) & "' "
            End If

            If Nome.Text <> "" Then
                Query = Query & " and left(Nome," & Len(Nome.Text) & ") = '" & ConvertiInStringa(Nome.Text) & "' "
            End If

            If Cognome.Text <> "" Then
                Query = Query & " and left(Cognome," & Len(Cognome.Text) & ") = '" & ConvertiInStringa(Cognome.Text) & "' "
            End If

            If Indirizzo.Text <> "" Then
                Query = Query & " and left(Indirizzo," & Len(Indirizzo.Text) & ") = '" & ConvertiInStringa(Indirizzo.Text) & "' "
            End If

            If Cap.Text <> "" Then
                Query = Query & " and left(Cap," & Len(Cap.Text) & ") = '" & ConvertiInStringa(Cap.Text) & "' "
            End If

            If Provincia.Text <> "" Then
                Query = Query & " and left(Provincia," & Len(Provincia.Text) & ") = '" & ConvertiInStringa(Provincia.Text) & "' "
            End If

            If Comune.Text <> "" Then
                Query = Query & " and left(Comune," & Len(Comune.Text) & ") = '" & ConvertiInStringa(Comune.Text) & "' "
            End If

            If Stato.Text <> "" Then
                Query = Query & " and left(Stato," & Len(Stato.Text) & ") = '" & ConvertiInStringa(Stato.Text) & "' "
            End If

            If PartitaIva.Text <> "" Then
                Query = Query & " and left(PartitaIva," & Len(PartitaIva.Text) & ") = '" & ConvertiInStringa(PartitaIva.Text) & "' "
            End If

            If CodiceFiscale.Text <> "" Then
                Query = Query & " and left(CodiceFiscale," & Len(CodiceFiscale.Text) & ") = '" & ConvertiInStringa(CodiceFiscale.Text) & "' "
            End If

            If CodiceIdentificativoFE.Text <> "" Then
                ' This field filters the CodiceUfficio column, not a column with the control's own
                ' name.
                Query = Query & " and left(CodiceUfficio," & Len(CodiceIdentificativoFE.Text) & ") = '" & ConvertiInStringa(CodiceIdentificativoFE.Text) & "' "
            End If

            If PEC.Text <> "" Then
                Query = Query & " and left(PEC," & Len(PEC.Text) & ") = '" & ConvertiInStringa(PEC.Text) & "' "
            End If

            If Recapiti.Text <> "" Then
                ' The five phone columns are ORed inside one parenthesis opened here and closed on
                ' the Fax line. The group then combines with the other conditions as a single AND
                ' term, so a match in any one number is enough.
                Query = Query & " and (left(TelefonoCasa," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' "
                Query = Query & " or left(TelefonoUfficio," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' "
                Query = Query & " or left(CellularePrivato," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' "
                Query = Query & " or left(CellulareUfficio," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "' "
                Query = Query & " or left(Fax," & Len(Recapiti.Text) & ") = '" & ConvertiInStringa(Recapiti.Text) & "')"
            End If

            If Email.Text <> "" Then
                ' Matches when either email column starts with the text, grouped in parentheses
                ' for the same reason as the phone block.
                Query = Query & " and (left(Email1," & Len(Email.Text) & ") = '" & ConvertiInStringa(Email.Text) & "' "
                Query = Query & " or left(Email2," & Len(Email.Text) & ") = '" & ConvertiInStringa(Email.Text) & "')"
            End If

            If Web.Text <> "" Then
                Query = Query & " and (left(SitoWeb1," & Len(Web.Text) & ") = '" & ConvertiInStringa(Web.Text) & "' "
                Query = Query & " or left(SitoWeb2," & Len(Web.Text) & ") = '" & ConvertiInStringa(Web.Text) & "')"
            End If

            ' Campo1 to Campo9 each filter the column of the same name.
            If Campo1.Text <> "" Then
                Query = Query & " and left(Campo1," & Len(Campo1.Text) & ") = '" & ConvertiInStringa(Campo1.Text) & "' "
            End If

            If Campo2.Text <> "" Then
                Query = Query & " and left(Campo2," & Len(Campo2.Text) & ") = '" & ConvertiInStringa(Campo2.Text) & "' "
            End If

            If Campo3.Text <> "" Then
                Query = Query & " and left(Campo3," & Len(Campo3.Text) & ") = '" & ConvertiInStringa(Campo3.Text) & "' "
            End If

            If Campo4.Text <> "" Then
                Query = Query & " and left(Campo4," & Len(Campo4.Text) & ") = '" & ConvertiInStringa(Campo4.Text) & "' "
            End If

            If Campo5.Text <> "" Then
                Query = Query & " and left(Campo5," & Len(Campo5.Text) & ") = '" & ConvertiInStringa(Campo5.Text) & "' "
            End If

            If Campo6.Text <> "" Then
                Query = Query & " and left(Campo6," & Len(Campo6.Text) & ") = '" & ConvertiInStringa(Campo6.Text) & "' "
            End If

            If Campo7.Text <> "" Then
                Query = Query & " and left(Campo7," & Len(Campo7.Text) & ") = '" & ConvertiInStringa(Campo7.Text) & "' "
            End If

            If Campo8.Text <> "" Then
                Query = Query & " and left(Campo8," & Len(Campo8.Text) & ") = '" & ConvertiInStringa(Campo8.Text) & "' "
            End If

            If Campo9.Text <> "" Then
                Query = Query & " and left(Campo9," & Len(Campo9.Text) & ") = '" & ConvertiInStringa(Campo9.Text) & "' "
            End If

        Else
            'controllo la tipologia di anagrafica
            If Tipologia.Text <> "Tutti" Then
                ' Same type filter as the prefix branch; only the way the text fields are compared
                ' differs.
                If Tipologia.Text = "Clienti" Then Query = Query & " and Cliente = 1 "
                If Tipologia.Text = "Fornitori" Then Query = Query & " and Fornitore = 1 "
                If Tipologia.Text = "Vettori" Then Query = Query & " and Vettore = 1 "
                If Tipologia.Text = "Dipendenti" Then Query = Query & " and Dipendente = 1 "
            End If

            If Codice.Text <> "" Then
                ' Example: Codice "AB" appends " and Codice like '%AB%' ", so any code containing
                ' AB anywhere matches.
                Query = Query & " and Codice like '%" & ConvertiInStringa(Codice.Text) & "%' "
            End If

            If RagioneSociale.Text <> "" Then
                Query = Query & " and RagioneSociale like '%" & ConvertiInStringa(RagioneSociale.Text) & "%' "
            End If

            If Nome.Text <> "" Then
                Query = Query & " and Nome like '%" & ConvertiInStringa(Nome.Text) & "%' "
            End If

            If Cognome.Text <> "" Then
                Query = Query & " and Cognome like '%" & ConvertiInStringa(Cognome.Text) & "%' "
            End If

            If Indirizzo.Text <> "" Then
                Query = Query & " and Indirizzo like '%" & ConvertiInStringa(Indirizzo.Text) & "%' "
            End If

            If Cap.Text <> "" Then
                Query = Query & " and Cap like '%" & ConvertiInStringa(Cap.Text) & "%' "
            End If

            If Provincia.Text <> "" Then
                Query = Query & " and Provincia like '%" & ConvertiInStringa(Provincia.Text) & "%' "
            End If

            If Comune.Text <> "" Then
                Query = Query & " and Comune like '%" & ConvertiInStringa(Comune.Text) & "%' "
            End If

            If Stato.Text <> "" Then
                Query = Query & " and Stato like '%" & ConvertiInStringa(Stato.Text) & "%' "
            End If

            If PartitaIva.Text <> "" Then
                Query = Query & " and PartitaIva like '%" & ConvertiInStringa(PartitaIva.Text) & "%' "
            End If

            If CodiceFiscale.Text <> "" Then
                Query = Query & " and CodiceFiscale like '%" & ConvertiInStringa(CodiceFiscale.Text) & "%' "
            End If

            If CodiceIdentificativoFE.Text <> "" Then
                ' As in the prefix branch, this control's text filters CodiceUfficio.
                Query = Query & " and CodiceUfficio like '%" & ConvertiInStringa(CodiceIdentificativoFE.Text) & "%' "
            End If

            If PEC.Text <> "" Then
                Query = Query & " and PEC like '%" & ConvertiInStringa(PEC.Text) & "%' "
            End If

            If Recapiti.Text <> "" Then
                ' The same five phone columns ORed in one parenthesised group, here with contains
                ' matching.
                Query = Query & " and (TelefonoCasa like '%" & ConvertiInStringa(Recapiti.Text) & "%' "
                Query = Query & " or TelefonoUfficio like '%" & ConvertiInStringa(Recapiti.Text) & "%' "
                Query = Query & " or CellularePrivato like '%" & ConvertiInStringa(Recapiti.Text) & "%' "
                Query = Query & " or CellulareUfficio like '%" & ConvertiInStringa(Recapiti.Text) & "%' "
                Query = Query & " or Fax like '%" & ConvertiInStringa(Recapiti.Text) & "%')"
            End If

            If Email.Text <> "" Then
                Query = Query & " and (Email1 like '%" & ConvertiInStringa(Email.Text) & "%' "
                Query = Query & " or Email2 like '%" & ConvertiInStringa(Email.Text) & "%')"
            End If

            If Web.Text <> "" Then
                Query = Query & " and (SitoWeb1 like '%" & ConvertiInStringa(Web.Text) & "%' "
                Query = Query & " or SitoWeb2 like '%" & ConvertiInStringa(Web.Text) & "%')"
            End If

            If Campo1.Text <> "" Then
                Query = Query & " and Campo1 like '%" & ConvertiInStringa(Campo1.Text) & "%' "
            End If

            If Campo2.Text <> "" Then
                Query = Query & " and Campo2 like '%" & ConvertiInStringa(Campo2.Text) & "%' "
            End If

            If Campo3.Text <> "" Then
                Query = Query & " and Campo3 like '%" & ConvertiInStringa(Campo3.Text) & "%' "
            End If

            If Campo4.Text <> "" Then
                Query = Query & " and Campo4 like '%" & ConvertiInStringa(Campo4.Text) & "%' "
            End If

            If Campo5.Text <> "" Then
                Query = Query & " and Campo5 like '%" & ConvertiInStringa(Campo5.Text) & "%' "
            End If

            If Campo6.Text <> "" Then
                Query = Query & " and Campo6 like '%" & ConvertiInStringa(Campo6.Text) & "%' "
            End If

            If Campo7.Text <> "" Then
                Query = Query & " and Campo7 like '%" & ConvertiInStringa(Campo7.Text) & "%' "
            End If

            If Campo8.Text <> "" Then
                Query = Query & " and Campo8 like '%" & ConvertiInStringa(Campo8.Text) & "%' "
            End If

            If Campo9.Text <> "" Then
                Query = Query & " and Campo9 like '%" & ConvertiInStringa(Campo9.Text) & "%' "
            End If

        End If

        'una progress bar temporanea, visualizzata nell'attesa di effettuare l'export
        'nel ciclo la incremento

        ProgressBarMenu.Maximum = Griglia.RowCount
        ' Reset here so the bar starts from zero for the read loop below.
        ProgressBarMenu.Value = 0

        'parte la ricerca dei dati nella tabella anagrafiche

        Comando.CommandText = Query
        ' ExecuteReader requires this connection to be open already; the handler neither opens nor
        ' closes it.
        Comando.Connection = ConnessioneDB

        ReaderDati = Comando.ExecuteReader()


        'scrivo per ogni riga l'apposito file di testo
        If ReaderDati IsNot Nothing AndAlso ReaderDati.HasRows = True Then

            ' Each record read can add zero, one or two lines to the file, depending on which
            ' address columns pass the checks.
            While (ReaderDati.Read())

                If Not IsDBNull(ReaderDati("Email1")) AndAlso FormatoEmailCorretto(ReaderDati("Email1")) = True Then
                    RigaDaScrivere = ReaderDati("Email1") & CarattereSeparatore
                    PercorsoFile.WriteLine(Trim(RigaDaScrivere))
                End If
                ' Email2 is checked independently, so a record with two valid addresses yields two
                ' lines, Email1 first.
                If Not IsDBNull(ReaderDati("Email2")) AndAlso FormatoEmailCorretto(ReaderDati("Email2")) = True Then
                    RigaDaScrivere = ReaderDati("Email2") & CarattereSeparatore
                    PercorsoFile.WriteLine(Trim(RigaDaScrivere))
                End If

                ' This advances once per record read, whether or not an address was written.
                ' The bar's maximum is the grid row count, so when a query returns more records
                ' than the grid shows the bar stays full once it reaches Maximum.
                If ProgressBarMenu.Value < ProgressBarMenu.Maximum Then ProgressBarMenu.Value = ProgressBarMenu.Value + 1

            End While

        End If

        ' The reader is closed before the file; on the error-57 path ChiudiEsportazione closes
        ' both instead.
        ReaderDati.Close()

        'chiudo la connessione col file 
        PercorsoFile.Close()

        'scrivo il log delle anagrafiche esportate
        If g_DisabilitaLogOperazioni = False Then
            ' The export is logged with the current user, the machine name and the current time
            ' unless operation logging is disabled globally.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione mailing list anagrafiche", False)
        End If

        Cursor = Cursors.Default

        ' Shown only when no non-57 error occurred, because the error handler has already shown
        ' its own warning in that case.
        If GiaVisualizzato = False Then
            MsgBox("Esportazione mailing list completata!", MsgBoxStyle.Information)
        End If

        ' Started only on paths that reach the end of the export, including after errors resumed
        ' with Resume Next, but not on the error-57 exit.
        TimerProgressBarEsportazione.Start()

        ' Turns off error trapping and exits so execution does not fall through into the Errore
        ' label.
        On Error GoTo 0
        Exit Sub
' Errors from anywhere after the On Error GoTo statement arrive here with Err.Number set.
Errore:

        ' Error 57 shows its own message, closes the reader and the file, restores the cursor
        ' and leaves without resuming. Logging and starting the timer are skipped.
        If Err.Number = 57 Then
            ' The helper accepts Nothing for either argument, so it also covers errors raised
            ' before the reader or the file exists.
            ChiudiEsportazione(ReaderDati, PercorsoFile)
            Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub
        End If


        ' Every other error is reported once, and the flag below suppresses the warning for later
        ' errors and the final success message.
        If GiaVisualizzato = False Then
            MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
        End If

        GiaVisualizzato = True

        ' Execution continues with the statement after the one that failed. For example, a failed
        ' WriteLine skips only that address, and the loop goes on with the remaining records.
        Resume Next

    End Sub

    ''' <summary>
    ''' Closes whichever of the reader and the writer exist. An IOException from closing the writer
    ''' is swallowed so that cleanup inside the error handler does not raise a new error out of the
    ''' click handler.
    ''' </summary>
    Private Sub ChiudiEsportazione(ReaderDati As OleDbDataReader, PercorsoFile As StreamWriter)
        If ReaderDati IsNot Nothing Then ReaderDati.Close()
        If PercorsoFile IsNot Nothing Then
            Try
                PercorsoFile.Close()
            Catch ex As IOException
            End Try
        End If
    End Sub

End Class
