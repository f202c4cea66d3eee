' Writes the rows of the Griglia grid to a text file, one line per row, joining the visible cells
' that are not images with a semicolon or a tab. It also keeps the Agente and CodiceAgente combos
' on the same index and reloads the grid when either changes, and drives the hint labels of the
' search and extra-field text boxes. The export counts ProgressBarMenu up to the row count, and
' TimerProgressBarEsportazione clears the bar afterwards. CaricaAgenti fills both agent combos
' from one query, with a blank entry first, so an index in one combo names the same record in the
' other. Each hint label hides when its box is clicked or filled, and for most boxes also on
' focus. It shows again when the box is empty and unfocused, and the Campo1 to Campo9 boxes also
' store their text through FunzioniGenerali.ScriviVarString when they lose focus.
Imports System.Data.OleDb


Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

#Region "ESPORTA"


    '---------------------------------------------------------------
    ' PROCEDURA  : Esporta_Click
    ' DATA       : 29/11/07
    ' DESCRIZIONE: Esporta i campi selezionati in un file testo
    '---------------------------------------------------------------
    Private Sub Esporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esporta.Click

        ' From here on any runtime error jumps to ErroreEsporta. The handler either leaves the
        ' procedure or uses Resume Next to carry on at the statement after the one that failed.
        On Error GoTo ErroreEsporta

        Dim NomeFileEstesoEsportazione As String
        Dim indice As Integer
        Dim Ind As Integer
        Dim Riga As String
        Dim Record As String
        ' Starts as False, the Boolean default. The handler sets it after the first error it lets
        ' through, which keeps the "completed with errors" message to a single showing and
        ' suppresses the final success message.
        Dim SbagliatoQualcosa As Boolean
        Dim Delimitatore As String

        ' Both strings start empty. The row loop tests Record = "" to recognise the first field of
        ' each line.
        Record = ""
        Delimitatore = ""

        ' --- Nessun record da esportare
        If Griglia.RowCount = 0 Then
            ' Critical and OkOnly are flag values and are added to combine them. Returning here
            ' leaves the cursor and the progress bar untouched, and no file is created.
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
            Exit Sub
        End If


        ' The two options are tested one after the other, so if both were checked the tab test,
        ' coming second, would set the delimiter.
        If DelimitatorePuntoeVirgola.Checked = True Then
            Delimitatore = ";"
        End If
        If DelimitatoreTab.Checked = True Then
            Delimitatore = vbTab
        End If

        ' Maximum equals the row count and the bar gets one increment per written row, so it
        ' reaches exactly Maximum on the last row. For 250 rows it steps from 0 to 250.
        ProgressBarMenu.Maximum = Griglia.RowCount ' imposta la lunghezza della progress bar
        ProgressBarMenu.Value = 0 ' riparte con 0

        ' Only .txt files are offered, and the file name is cleared so the dialog does not propose
        ' the name from an earlier export. The dialog opens on the desktop folder of the current
        ' user.
        SaveFileDialog1.Filter = "File di Testo|*.txt"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        SaveFileDialog1.InitialDirectory() = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        ' Cancelling returns before the cursor changes or any file is opened, so there is nothing
        ' to undo.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The error handler also checks this path, together with Scrivi, to recognise a
            ' failure to create the file.
            NomeFileEstesoEsportazione = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        ' Refresh repaints the form at once, so the wait cursor is visible before the long loop
        ' begins.
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' Scrivi stays Nothing until CreateText returns. The handler relies on that to tell a file
        ' that could not be created from an error during writing.
        Dim Scrivi As IO.StreamWriter
        ' File.CreateText creates the file, or overwrites an existing one, and writes UTF-8 text.
        Scrivi = IO.File.CreateText(NomeFileEstesoEsportazione)

        ' Rows are read from 0 to RowCount - 1 and columns by their index in the Columns
        ' collection. The field order in each line therefore follows the column indices rather
        ' than any display order set on screen.
        For indice = 0 To Griglia.RowCount - 1
            ' Record and Riga are reset for every row, so no text from the previous line carries
            ' over.
            Record = ""
            Riga = ""
            For Ind = 0 To Griglia.ColumnCount - 1
                ' Hidden columns are left out, and so are cells whose formatted value type is
                ' named Image. VB And does not short-circuit, so both tests are always evaluated.
                ' Example: a visible Codice column, an image column and a hidden Note column give
                ' a line holding only the Codice value.
                If Griglia.Columns(Ind).Visible = True And Griglia.Rows(indice).Cells(Ind).FormattedValueType.Name <> "Image" Then
                    ' Cells whose formatted value is a Boolean are written as digits. A formatted
                    ' value equal to "True" gives 1 and any other value gives 0.
                    If Griglia.Rows(indice).Cells(Ind).FormattedValueType.Name = "Boolean" Then
                        If Griglia.Rows(indice).Cells(Ind).FormattedValue = "True" Then
                            Riga = "1"
                        Else
                            Riga = "0"
                        End If
                    Else
                        ' Every other cell is converted to a string and trimmed of surrounding
                        ' spaces. It is then passed to
                        ' FunzioniGenerali.PulisciStringaPerEsportazioniInTXT, whose result
                        ' becomes the field text.
                        Riga = FunzioniGenerali.PulisciStringaPerEsportazioniInTXT(Trim(CStr(Griglia.Rows(indice).Cells(Ind).FormattedValue)))
                    End If
                    ' The first field is written without a delimiter in front, and every later
                    ' field is prefixed with one. Example with ";": the fields A001, Rossi and a
                    ' checked flag become A001;Rossi;1.
                    If Record = "" Then
                        Record = Riga
                    Else
                        Record = Record & Delimitatore & Riga
                    End If
                End If
            Next
            ' An empty record still writes an empty line, so the file keeps one line per grid row.
            Scrivi.WriteLine(Record)
            ' The bar advances one step for each grid row, including rows whose line came out
            ' empty.
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint and the form handle pending messages during a
            ' long export. It also means other event handlers of this form can run before the loop
            ' has finished.
            System.Windows.Forms.Application.DoEvents()
        Next
        ' Closing flushes the buffered text to disk and releases the file so other programs can
        ' open it.
        Scrivi.Close()

        Me.Cursor = Cursors.Default
        ' The success message appears only if the handler never ran. After a tolerated error the
        ' user has already seen the "with errors" warning.
        If SbagliatoQualcosa = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information, Nothing)
        End If
        ' The Tick handler below clears the bar and stops the timer, so the full bar stays visible
        ' until the first tick.
        TimerProgressBarEsportazione.Start()
        ' Error handling is switched off before the normal exit.
        On Error GoTo 0
        ' Without this exit the normal path would fall through into the ErroreEsporta label and
        ' its messages.
        Exit Sub

        ' Variabile Err : è la proprietà Number dell'oggetto Err
ErroreEsporta:

        ' Error number 57 is reported as a file in use and ends the procedure at once, without
        ' resuming. A file that could not be created also ends it. Every other error lets the
        ' export continue.
        If Err.Number = 57 Then
            ' The user is told the file is in use, the normal cursor is restored and the procedure
            ' ends without resuming.
            MsgBox("File in uso!", MsgBoxStyle.Critical, Nothing)
            Me.Cursor = Cursors.Default
            ' The writer exists only if CreateText succeeded. Closing it here releases the file
            ' handle before leaving.
            If Scrivi IsNot Nothing Then Scrivi.Close()
            Exit Sub
        ElseIf Scrivi Is Nothing And NomeFileEstesoEsportazione <> "" Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, Nothing)
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            ' This warning is shown on the first tolerated error only, because later errors find
            ' SbagliatoQualcosa already True.
            If SbagliatoQualcosa = False Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation, Nothing)
            End If
        End If
        ' Set after every tolerated error, the flag also suppresses the success message at the end
        ' of the normal path.
        SbagliatoQualcosa = True
        ' Execution continues at the statement that follows the one that raised the error. If that
        ' statement was inside the row loop, the loop goes on.
        Resume Next
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : InformazioneEsportazione_Click
    ' DATA       : 29/11/07
    ' DESCRIZIONE: Visualizza l'informazione
    '---------------------------------------------------------------
    Private Sub InformazioneEsportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformazioneEsportazione.Click

        ' Any error while setting the text or showing the dialog is ignored, so this button never
        ' interrupts the user with an error.
        On Error Resume Next
        ' The shared global g_TestoInformazioni is assigned before the dialog opens, so it holds
        ' the export note while F_Informazioni is shown.
        g_TestoInformazioni = "I file in formato testo (*.txt) possono essere importati da diversi programmi (Excel, Access, ecc.)"
        ' ShowDialog is modal, so the next line runs only after the dialog has been closed.
        F_Informazioni.ShowDialog()
        On Error GoTo 0
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : TimerProgressBarEsportazione_Tick
    ' DATA       : 24/06/14
    ' DESCRIZIONE: Pulisce la progress bar
    '---------------------------------------------------------------
    Private Sub TimerProgressBarEsportazione_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProgressBarEsportazione.Tick

        ' This runs once after an export. The bar goes back to 0, and the timer is stopped so the
        ' tick does not repeat until the next export starts it again.
        ProgressBarMenu.Value = 0
        TimerProgressBarEsportazione.Stop()
        ' Stop has already halted the timer, and setting Enabled to False leaves it in the same
        ' idle state.
        TimerProgressBarEsportazione.Enabled = False
    End Sub

#End Region

#Region "GRIGLIA"


    '---------------------------------------------------------------
    ' PROCEDURA  : Agente_SelectedIndexChanged
    ' DATA       : 24/08/2011
    ' DESCRIZIONE: Allinea il codice agente e aggiorna la griglia
    '---------------------------------------------------------------
    Private Sub Agente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Agente.SelectedIndexChanged

        ' The two combos hold parallel lists filled by CaricaAgenti, so equal indices mean the
        ' same record. Setting CodiceAgente.SelectedIndex raises that combo's own handler, which
        ' copies the index back. A ComboBox raises SelectedIndexChanged only when the index
        ' actually changes, so the exchange stops there, but AggiornaGriglia runs in both
        ' handlers.
        CodiceAgente.SelectedIndex = Agente.SelectedIndex
        ' The grid reloads only after the index copy, so both combos already agree when
        ' AggiornaGriglia reads them.
        AggiornaGriglia()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceAgente_SelectedIndexChanged
    ' DATA       : 24/08/2011
    ' DESCRIZIONE: Allinea la descrizione agente e aggiorna la griglia
    '---------------------------------------------------------------
    Private Sub CodiceAgente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceAgente.SelectedIndexChanged

        ' This handler works the other way round: the description combo follows the code combo.
        ' When the change starts here, the grid reloads once inside Agente_SelectedIndexChanged
        ' and once more on the next line.
        Agente.SelectedIndex = CodiceAgente.SelectedIndex
        AggiornaGriglia()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CaricaAgenti
    ' DATA       : 24/08/2011
    ' DESCRIZIONE: caricamento elenco degli agenti nelle combo 
    '              codice e descrizione di ciascun agente
    '---------------------------------------------------------------
    Sub CaricaAgenti()

        ' Errors are ignored throughout this procedure. A failed query leaves both combos holding
        ' only the blank entry and does not raise an error to the caller.
        On Error Resume Next

        Dim mycomm As New OleDbCommand 'oggetto legato al comando
        Dim valore As String
        Dim Rs As OleDbDataReader

        ' The displayed text is saved before Items.Clear and written back afterwards, so reloading
        ' the list keeps what the combo showed. The same is done for CodiceAgente just below.
        valore = Agente.Text
        Agente.Text = ""
        Agente.Items.Clear()
        Agente.Text = valore

        valore = CodiceAgente.Text
        CodiceAgente.Text = ""
        CodiceAgente.Items.Clear()
        CodiceAgente.Text = valore

        ' A blank entry goes in at index 0 of both combos before any query row. This keeps the two
        ' lists aligned and gives each combo an empty choice.
        CodiceAgente.Items.Add("") ' Aggiunta valore manualmente
        Agente.Items.Add("")

        'seleziona gli agenti attivi da caricare nelle combo
        g_Comando = "Select Codice, Agente FROM TabellaAgenti WHERE Attivo = 1 ORDER BY Agente "

        'Accoppiamento dell'oggetto Comand e la Stringa che contiene 
        'il codice SQL
        mycomm.CommandText = g_Comando
        'Assegnazione della connessione utilizzata dall'oggetto Mycomm
        mycomm.Connection = ConnessioneDB
        'Creo un recordset dall'esecuzione del comando
        Rs = mycomm.ExecuteReader
        ' ExecuteReader needs ConnessioneDB to be open already. The Nothing and HasRows checks let
        ' an empty or failed result leave only the blank entries.
        If Rs IsNot Nothing AndAlso Rs.HasRows Then
            Do While Rs.Read = True
                ' Each row adds to both combos in the same pass, so item i of CodiceAgente and
                ' item i of Agente come from the same record. The SelectedIndexChanged handlers
                ' above depend on this pairing.
                CodiceAgente.Items.Add(Rs("Codice"))
                Agente.Items.Add(Rs("Agente"))
            Loop
        End If

        ' Closing the reader frees the connection for the next command. If ExecuteReader failed,
        ' Rs is Nothing and the error raised here is swallowed by Resume Next.
        Rs.Close()
        On Error GoTo 0
    End Sub

#End Region

#Region "STRINGE DI RICERCA"


    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCodice_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Codice
    '---------------------------------------------------------------
    Private Sub LabelCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodice.Click

        ' LabelCodice is the hint for the Codice box. A click on it hides the hint and gives the
        ' box the focus, so the user can type at once.
        LabelCodice.Visible = False
        Codice.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Codice_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Codice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codice.GotFocus

        ' On focus the hint goes away and any existing text is selected, so typing replaces the
        ' previous search value instead of adding to it.
        LabelCodice.Visible = False
        If Codice.Text <> "" Then Codice.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Codice_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Codice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codice.LostFocus

        ' When focus leaves an empty box the hint comes back. With text in the box the hint stays
        ' hidden, so it never covers a search value.
        If Codice.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Codice_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Codice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Codice.TextChanged

        ' Text can also change while the box has no focus, for instance when it is cleared from
        ' code, so the hint shows only if the box is both empty and unfocused. While the user is
        ' typing, Focused is True and the hint stays hidden even when the box is empty.
        If Codice.Text = "" And Codice.Focused = False Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelRagioneSociale_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label RagioneSociale
    '---------------------------------------------------------------
    Private Sub LabelRagioneSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRagioneSociale.Click

        ' RagioneSociale uses the same hint pattern as Codice: the label is hidden first and the
        ' box then receives the focus.
        LabelRagioneSociale.Visible = False
        RagioneSociale.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : RagioneSociale_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub RagioneSociale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.GotFocus

        ' SelectAll runs only when there is text, so an empty box simply gets the caret.
        LabelRagioneSociale.Visible = False
        If RagioneSociale.Text <> "" Then RagioneSociale.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : RagioneSociale_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub RagioneSociale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.LostFocus

        ' Whether the hint shows is decided only by whether RagioneSociale is empty at the moment
        ' focus leaves it.
        If RagioneSociale.Text = "" Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : RagioneSociale_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub RagioneSociale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RagioneSociale.TextChanged

        ' Both conditions must hold for the hint to show. An empty box that still has focus keeps
        ' the hint hidden, for example just after the user deletes the last character.
        If RagioneSociale.Text = "" And RagioneSociale.Focused = False Then
            LabelRagioneSociale.Visible = True
        Else
            LabelRagioneSociale.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelNome_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Nome
    '---------------------------------------------------------------
    Private Sub LabelNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelNome.Click

        ' The label is hidden before Focus is called. Focus then raises Nome_GotFocus, which hides
        ' the label again and selects any text already there.
        LabelNome.Visible = False
        Nome.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Nome_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Nome_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.GotFocus

        ' Selecting the whole text lets a new name replace the old filter with one keystroke.
        LabelNome.Visible = False
        If Nome.Text <> "" Then Nome.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Nome_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Nome_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.LostFocus

        ' Leaving Nome empty restores the hint, and leaving it filled keeps the hint out of the
        ' way.
        If Nome.Text = "" Then
            LabelNome.Visible = True
        Else
            LabelNome.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Nome_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Nome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nome.TextChanged

        ' Empty and unfocused is the only state that shows the hint. Every other combination hides
        ' it, so the hint and typed text never appear together.
        If Nome.Text = "" And Nome.Focused = False Then
            LabelNome.Visible = True
        Else
            LabelNome.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCognome_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Cognome
    '---------------------------------------------------------------
    Private Sub LabelCognome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCognome.Click

        ' A click on the Cognome hint hides it and moves the focus into the Cognome box.
        LabelCognome.Visible = False
        Cognome.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Cognome_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Cognome_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.GotFocus

        ' Any existing surname is selected on entry so it can be overwritten, and an empty box
        ' just gets the caret.
        LabelCognome.Visible = False
        If Cognome.Text <> "" Then Cognome.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Cognome_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Cognome_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.LostFocus

        ' When focus leaves, the hint reappears only if Cognome is empty.
        If Cognome.Text = "" Then
            LabelCognome.Visible = True
        Else
            LabelCognome.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Cognome_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Cognome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cognome.TextChanged

        ' This also covers text set or cleared from code: the hint reappears only while the box is
        ' empty and not focused.
        If Cognome.Text = "" And Cognome.Focused = False Then
            LabelCognome.Visible = True
        Else
            LabelCognome.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelIndirizzo_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Indirizzo
    '---------------------------------------------------------------
    Private Sub LabelIndirizzo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelIndirizzo.Click

        ' The Indirizzo hint behaves like the others: a click removes it and puts the focus in the
        ' box.
        LabelIndirizzo.Visible = False
        Indirizzo.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Indirizzo_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Indirizzo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indirizzo.GotFocus

        ' Selecting the whole address on entry means the next keystroke replaces it.
        LabelIndirizzo.Visible = False
        If Indirizzo.Text <> "" Then Indirizzo.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Indirizzo_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Indirizzo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indirizzo.LostFocus

        ' When focus leaves an empty Indirizzo box, its hint becomes visible again.
        If Indirizzo.Text = "" Then
            LabelIndirizzo.Visible = True
        Else
            LabelIndirizzo.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Indirizzo_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Indirizzo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indirizzo.TextChanged

        ' While Indirizzo has focus the hint stays hidden whatever the text, and once focus is
        ' gone it shows only if the box is empty.
        If Indirizzo.Text = "" And Indirizzo.Focused = False Then
            LabelIndirizzo.Visible = True
        Else
            LabelIndirizzo.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCap_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Cap
    '---------------------------------------------------------------
    Private Sub LabelCap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCap.Click

        ' A click on the Cap hint hides it and sends the focus to the Cap box.
        LabelCap.Visible = False
        Cap.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Cap_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Cap_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cap.GotFocus

        ' Any value already in Cap is selected on entry, ready to be replaced.
        LabelCap.Visible = False
        If Cap.Text <> "" Then Cap.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Cap_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Cap_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cap.LostFocus

        ' When Cap loses focus with no text, the hint shows again.
        If Cap.Text = "" Then
            LabelCap.Visible = True
        Else
            LabelCap.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Cap_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Cap_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cap.TextChanged

        ' An empty, unfocused Cap box is the only case that shows the hint. Typing keeps the box
        ' focused, so the hint never appears under the caret.
        If Cap.Text = "" And Cap.Focused = False Then
            LabelCap.Visible = True
        Else
            LabelCap.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelComune_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Comune
    '---------------------------------------------------------------
    Private Sub LabelComune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelComune.Click

        ' A click on the Comune hint hides it and moves the focus into Comune.
        LabelComune.Visible = False
        Comune.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Comune_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Comune_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comune.GotFocus

        ' Selecting the existing text on focus lets the user type a new municipality over it.
        LabelComune.Visible = False
        If Comune.Text <> "" Then Comune.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Comune_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Comune_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comune.LostFocus

        ' The hint for Comune returns only when the box is left empty.
        If Comune.Text = "" Then
            LabelComune.Visible = True
        Else
            LabelComune.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Comune_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Comune_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comune.TextChanged

        ' A programmatic change to Comune shows the hint when the new text is empty and the box is
        ' not focused.
        If Comune.Text = "" And Comune.Focused = False Then
            LabelComune.Visible = True
        Else
            LabelComune.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelProvincia_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Provincia
    '---------------------------------------------------------------
    Private Sub LabelProvincia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelProvincia.Click

        ' A click on the Provincia hint hides it and focuses the Provincia box.
        LabelProvincia.Visible = False
        Provincia.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Provincia_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Provincia_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Provincia.GotFocus

        ' Existing text in Provincia is selected when the box gains focus, so it can be
        ' overwritten.
        LabelProvincia.Visible = False
        If Provincia.Text <> "" Then Provincia.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Provincia_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Provincia_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Provincia.LostFocus

        ' When focus leaves Provincia, the hint shows if the box is empty and stays hidden
        ' otherwise.
        If Provincia.Text = "" Then
            LabelProvincia.Visible = True
        Else
            LabelProvincia.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Provincia_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Provincia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Provincia.TextChanged

        ' The hint is shown only for an empty Provincia that has no focus. Clearing the box from
        ' code while it is unfocused therefore brings the hint back.
        If Provincia.Text = "" And Provincia.Focused = False Then
            LabelProvincia.Visible = True
        Else
            LabelProvincia.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelStato_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Stato
    '---------------------------------------------------------------
    Private Sub LabelStato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelStato.Click

        ' A click on LabelStato hides it and gives the focus to Stato. In this file the label is
        ' hidden only here and by text appearing in the box.
        LabelStato.Visible = False
        Stato.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Stato_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Stato_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stato.LostFocus

        ' When Stato loses focus with no text, its hint is shown again.
        If Stato.Text = "" Then
            LabelStato.Visible = True
        Else
            LabelStato.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Stato_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Stato_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stato.TextChanged

        ' Entering text in Stato, or setting it from code, hides the hint. Clearing it while
        ' unfocused shows the hint again.
        If Stato.Text = "" And Stato.Focused = False Then
            LabelStato.Visible = True
        Else
            LabelStato.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelZona_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Zona
    '---------------------------------------------------------------
    Private Sub LabelZona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelZona.Click

        ' LabelZona is paired with the ZonaDestinazione box even though the names differ, so the
        ' click focuses ZonaDestinazione.
        LabelZona.Visible = False
        ZonaDestinazione.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : ZonaDestinazione_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub ZonaDestinazione_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.LostFocus

        ' LabelZona returns only when ZonaDestinazione is left empty.
        If ZonaDestinazione.Text = "" Then
            LabelZona.Visible = True
        Else
            LabelZona.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : ZonaDestinazione_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub ZonaDestinazione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZonaDestinazione.TextChanged

        ' The hint follows ZonaDestinazione: it shows for empty and unfocused text and is hidden
        ' in every other case.
        If ZonaDestinazione.Text = "" And ZonaDestinazione.Focused = False Then
            LabelZona.Visible = True
        Else
            LabelZona.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelPartitaIva_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label PartitaIva
    '---------------------------------------------------------------
    Private Sub LabelPartitaIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPartitaIva.Click

        ' A click on the PartitaIva hint hides it and focuses the PartitaIva box.
        LabelPartitaIva.Visible = False
        PartitaIva.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : PartitaIva_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub PartitaIva_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIva.GotFocus

        ' On focus any existing value is selected, so a new number can be typed straight over it.
        LabelPartitaIva.Visible = False
        If PartitaIva.Text <> "" Then PartitaIva.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : PartitaIva_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub PartitaIva_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIva.LostFocus

        ' When PartitaIva loses focus while empty, its hint is shown again.
        If PartitaIva.Text = "" Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : PartitaIva_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub PartitaIva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartitaIva.TextChanged

        ' An empty PartitaIva box keeps its hint hidden while it has focus and shows it once focus
        ' is elsewhere.
        If PartitaIva.Text = "" And PartitaIva.Focused = False Then
            LabelPartitaIva.Visible = True
        Else
            LabelPartitaIva.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCodiceFiscale_Click
    ' DATA       : 21/05/13
    ' DESCRIZIONE: Clic sulla label CodiceFiscale
    '---------------------------------------------------------------
    Private Sub LabelCodiceFiscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceFiscale.Click

        ' A click on the CodiceFiscale hint hides it and sends the focus to the box.
        LabelCodiceFiscale.Visible = False
        CodiceFiscale.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceFiscale_GotFocus
    ' DATA       : 21/05/13
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub CodiceFiscale_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscale.GotFocus

        ' Any value already entered in CodiceFiscale is selected on focus so it can be replaced.
        LabelCodiceFiscale.Visible = False
        If CodiceFiscale.Text <> "" Then CodiceFiscale.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceFiscale_LostFocus
    ' DATA       : 21/05/13
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub CodiceFiscale_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscale.LostFocus

        ' The CodiceFiscale hint comes back only if the box is empty when focus leaves.
        If CodiceFiscale.Text = "" Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceFiscale_TextChanged
    ' DATA       : 21/05/13
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub CodiceFiscale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceFiscale.TextChanged

        ' The CodiceFiscale hint tracks the text: empty and unfocused shows it, anything else
        ' hides it.
        If CodiceFiscale.Text = "" And CodiceFiscale.Focused = False Then
            LabelCodiceFiscale.Visible = True
        Else
            LabelCodiceFiscale.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCodiceIdentificativoFE_Click
    ' DATA       : 02/01/2019
    ' DESCRIZIONE: Clic sulla label CodiceIdentificativoFE
    '---------------------------------------------------------------
    Private Sub LabelCodiceIdentificativoFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCodiceIdentificativoFE.Click

        ' A click on LabelCodiceIdentificativoFE hides it and focuses the CodiceIdentificativoFE
        ' box.
        LabelCodiceIdentificativoFE.Visible = False
        CodiceIdentificativoFE.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceIdentificativoFE_GotFocus
    ' DATA       : 02/01/2019
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub CodiceIdentificativoFE_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceIdentificativoFE.GotFocus

        ' On entry to CodiceIdentificativoFE any current text is selected, ready to be
        ' overwritten.
        LabelCodiceIdentificativoFE.Visible = False
        If CodiceIdentificativoFE.Text <> "" Then CodiceIdentificativoFE.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceIdentificativoFE_LostFocus
    ' DATA       : 02/01/2019
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub CodiceIdentificativoFE_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceIdentificativoFE.LostFocus

        ' When CodiceIdentificativoFE is left empty, its hint shows again.
        If CodiceIdentificativoFE.Text = "" Then
            LabelCodiceIdentificativoFE.Visible = True
        Else
            LabelCodiceIdentificativoFE.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : CodiceIdentificativoFE_TextChanged
    ' DATA       : 02/01/2019
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub CodiceIdentificativoFE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiceIdentificativoFE.TextChanged

        ' The hint for CodiceIdentificativoFE is hidden while the box is focused or holds text,
        ' and shown otherwise.
        If CodiceIdentificativoFE.Text = "" And CodiceIdentificativoFE.Focused = False Then
            LabelCodiceIdentificativoFE.Visible = True
        Else
            LabelCodiceIdentificativoFE.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelPEC_Click
    ' DATA       : 29/01/13
    ' DESCRIZIONE: Clic sulla label PEC
    '---------------------------------------------------------------
    Private Sub LabelPEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelPEC.Click

        ' A click on the PEC hint hides it and focuses the PEC box.
        LabelPEC.Visible = False
        PEC.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : PEC_GotFocus
    ' DATA       : 29/01/13
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub PEC_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEC.GotFocus

        ' An existing PEC value is selected on focus so typing replaces it.
        LabelPEC.Visible = False
        If PEC.Text <> "" Then PEC.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : PEC_LostFocus
    ' DATA       : 29/01/13
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub PEC_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEC.LostFocus

        ' The PEC hint returns when focus leaves an empty box.
        If PEC.Text = "" Then
            LabelPEC.Visible = True
        Else
            LabelPEC.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : PEC_TextChanged
    ' DATA       : 29/01/13
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub PEC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEC.TextChanged

        ' The PEC hint shows only for an empty, unfocused box. A change made from code follows the
        ' same rule.
        If PEC.Text = "" And PEC.Focused = False Then
            LabelPEC.Visible = True
        Else
            LabelPEC.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelRecapiti_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Recapiti
    '---------------------------------------------------------------
    Private Sub LabelRecapiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelRecapiti.Click

        ' A click on the Recapiti hint hides it and moves the focus to Recapiti.
        LabelRecapiti.Visible = False
        Recapiti.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Recapiti_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Recapiti_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recapiti.GotFocus

        ' Selecting the whole text of Recapiti on focus lets a new value replace the old one in
        ' one step.
        LabelRecapiti.Visible = False
        If Recapiti.Text <> "" Then Recapiti.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Recapiti_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Recapiti_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recapiti.LostFocus

        ' When Recapiti is left empty, its hint shows again.
        If Recapiti.Text = "" Then
            LabelRecapiti.Visible = True
        Else
            LabelRecapiti.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Recapiti_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Recapiti_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recapiti.TextChanged

        ' The Recapiti hint stays hidden while the box has focus or text, and reappears when both
        ' are gone.
        If Recapiti.Text = "" And Recapiti.Focused = False Then
            LabelRecapiti.Visible = True
        Else
            LabelRecapiti.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelEmail_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Email
    '---------------------------------------------------------------
    Private Sub LabelEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelEmail.Click

        ' A click on the Email hint hides it and focuses the Email box.
        LabelEmail.Visible = False
        Email.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Email_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Email_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Email.GotFocus

        ' Any address already in Email is selected on entry so it can be retyped.
        LabelEmail.Visible = False
        If Email.Text <> "" Then Email.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Email_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Email_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Email.LostFocus

        ' The Email hint reappears only if the box is empty when it loses focus.
        If Email.Text = "" Then
            LabelEmail.Visible = True
        Else
            LabelEmail.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Email_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Email.TextChanged

        ' The Email hint shows only when the box is both empty and unfocused, whether the text was
        ' changed by the user or from code.
        If Email.Text = "" And Email.Focused = False Then
            LabelEmail.Visible = True
        Else
            LabelEmail.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelWeb_Click
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Clic sulla label Web
    '---------------------------------------------------------------
    Private Sub LabelWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelWeb.Click

        ' A click on the Web hint hides it and focuses the Web box.
        LabelWeb.Visible = False
        Web.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Web_GotFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha ricevuto il focus
    '---------------------------------------------------------------
    Private Sub Web_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Web.GotFocus

        ' An existing value in Web is selected on focus so the next keystroke replaces it.
        LabelWeb.Visible = False
        If Web.Text <> "" Then Web.SelectAll()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Web_LostFocus
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Web_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Web.LostFocus

        ' When the Web box is left empty, its hint is shown again.
        If Web.Text = "" Then
            LabelWeb.Visible = True
        Else
            LabelWeb.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Web_TextChanged
    ' DATA       : 22/08/06
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Web_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Web.TextChanged

        ' The Web hint follows the same rule as the other search boxes: it is visible only while
        ' Web is empty and has no focus.
        If Web.Text = "" And Web.Focused = False Then
            LabelWeb.Visible = True
        Else
            LabelWeb.Visible = False
        End If
    End Sub

#End Region

#Region "CAMPI AGGIUNTIVI"


    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo1_Click
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Clic sulla label Campo1
    '---------------------------------------------------------------
    Private Sub LabelCampo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo1.Click

        ' The extra fields use the same hint labels as the search boxes. A click on LabelCampo1
        ' hides it and focuses Campo1.
        LabelCampo1.Visible = False
        Campo1.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo1_LostFocus
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.LostFocus

        ' Besides restoring the hint for an empty box, each focus loss stores the current text of
        ' Campo1 under the key F_ElencoAnagrafiche_Campo1, whether the text is empty or not. Each
        ' extra field has its own key, so the nine values never overwrite one another.
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo1", Campo1.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo1_TextChanged
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo1.TextChanged

        ' Only the hint reacts to text changes. The Campo1 value is stored on focus loss, not
        ' while typing.
        If Campo1.Text = "" And Campo1.Focused = False Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo2_Click
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Clic sulla label Campo2
    '---------------------------------------------------------------
    Private Sub LabelCampo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo2.Click

        ' A click on LabelCampo2 hides it and gives the focus to Campo2.
        LabelCampo2.Visible = False
        Campo2.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo2_LostFocus
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.LostFocus

        ' When Campo2 loses focus, the hint returns if the box is empty, and the text is then
        ' stored under F_ElencoAnagrafiche_Campo2.
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo2", Campo2.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo2_TextChanged
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo2.TextChanged

        ' As with the other extra fields, typing in Campo2 only updates the hint, and storage
        ' waits for the focus to leave.
        If Campo2.Text = "" And Campo2.Focused = False Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo3_Click
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Clic sulla label Campo3
    '---------------------------------------------------------------
    Private Sub LabelCampo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo3.Click

        ' A click on LabelCampo3 hides it and moves the focus into Campo3.
        LabelCampo3.Visible = False
        Campo3.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo3_LostFocus
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.LostFocus

        ' On focus loss the hint is updated first, and then the Campo3 text is written under its
        ' own key, F_ElencoAnagrafiche_Campo3.
        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo3", Campo3.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo3_TextChanged
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo3.TextChanged

        ' The hint for Campo3 shows only when the box is empty and unfocused.
        If Campo3.Text = "" And Campo3.Focused = False Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo4_Click
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Clic sulla label Campo4
    '---------------------------------------------------------------
    Private Sub LabelCampo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo4.Click

        ' A click on LabelCampo4 hides it and focuses Campo4.
        LabelCampo4.Visible = False
        Campo4.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo4_LostFocus
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.LostFocus

        ' Leaving Campo4 restores the hint if it is empty, and the text is then saved under
        ' F_ElencoAnagrafiche_Campo4.
        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo4", Campo4.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo4_TextChanged
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo4.TextChanged

        ' Campo4 text changes affect only the hint, and nothing is stored until focus leaves the
        ' box.
        If Campo4.Text = "" And Campo4.Focused = False Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo5_Click
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Clic sulla label Campo5
    '---------------------------------------------------------------
    Private Sub LabelCampo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo5.Click

        ' A click on LabelCampo5 hides it and moves the focus into Campo5.
        LabelCampo5.Visible = False
        Campo5.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo5_LostFocus
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo5.LostFocus

        ' On focus loss the Campo5 hint is updated, and the current text is stored under
        ' F_ElencoAnagrafiche_Campo5.
        If Campo5.Text = "" Then
            LabelCampo5.Visible = True
        Else
            LabelCampo5.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo5", Campo5.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo5_TextChanged
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo5.TextChanged

        ' The hint for Campo5 is visible only while the box is empty and not focused.
        If Campo5.Text = "" And Campo5.Focused = False Then
            LabelCampo5.Visible = True
        Else
            LabelCampo5.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo6_Click
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Clic sulla label Campo6
    '---------------------------------------------------------------
    Private Sub LabelCampo6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo6.Click

        ' A click on LabelCampo6 hides it and focuses Campo6.
        LabelCampo6.Visible = False
        Campo6.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo6_LostFocus
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo6.LostFocus

        ' Leaving Campo6 updates its hint and then writes its text under
        ' F_ElencoAnagrafiche_Campo6.
        If Campo6.Text = "" Then
            LabelCampo6.Visible = True
        Else
            LabelCampo6.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo6", Campo6.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo6_TextChanged
    ' DATA       : 19/03/15
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo6.TextChanged

        ' A change to Campo6 updates only the hint, and storage happens on focus loss.
        If Campo6.Text = "" And Campo6.Focused = False Then
            LabelCampo6.Visible = True
        Else
            LabelCampo6.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo7_Click
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Clic sulla label Campo7
    '---------------------------------------------------------------
    Private Sub LabelCampo7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo7.Click

        ' A click on LabelCampo7 hides it and gives the focus to Campo7.
        LabelCampo7.Visible = False
        Campo7.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo7_LostFocus
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo7_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo7.LostFocus

        ' When Campo7 loses focus, the hint is restored if the box is empty, and the text is
        ' stored under F_ElencoAnagrafiche_Campo7.
        If Campo7.Text = "" Then
            LabelCampo7.Visible = True
        Else
            LabelCampo7.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo7", Campo7.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo7_TextChanged
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo7.TextChanged

        ' The hint for Campo7 shows only for an empty, unfocused box.
        If Campo7.Text = "" And Campo7.Focused = False Then
            LabelCampo7.Visible = True
        Else
            LabelCampo7.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo8_Click
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Clic sulla label Campo8
    '---------------------------------------------------------------
    Private Sub LabelCampo8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo8.Click

        ' A click on LabelCampo8 hides it and focuses Campo8.
        LabelCampo8.Visible = False
        Campo8.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo8_LostFocus
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo8_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo8.LostFocus

        ' Leaving Campo8 updates its hint, and its text is written under
        ' F_ElencoAnagrafiche_Campo8.
        If Campo8.Text = "" Then
            LabelCampo8.Visible = True
        Else
            LabelCampo8.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo8", Campo8.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo8_TextChanged
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo8.TextChanged

        ' Typing in Campo8 changes only the hint, and the value is stored when focus leaves.
        If Campo8.Text = "" And Campo8.Focused = False Then
            LabelCampo8.Visible = True
        Else
            LabelCampo8.Visible = False
        End If
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : LabelCampo9_Click
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Clic sulla label Campo9
    '---------------------------------------------------------------
    Private Sub LabelCampo9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCampo9.Click

        ' A click on LabelCampo9 hides it and moves the focus into Campo9.
        LabelCampo9.Visible = False
        Campo9.Focus()
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo9_LostFocus
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Ha perso il focus
    '---------------------------------------------------------------
    Private Sub Campo9_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo9.LostFocus

        ' On focus loss the Campo9 hint is updated, and the text is stored under
        ' F_ElencoAnagrafiche_Campo9, the last of the nine keys.
        If Campo9.Text = "" Then
            LabelCampo9.Visible = True
        Else
            LabelCampo9.Visible = False
        End If
        ' --- Scrivi variabile locale campi aggiuntivi record
        FunzioniGenerali.ScriviVarString("F_ElencoAnagrafiche_Campo9", Campo9.Text)
    End Sub

    '---------------------------------------------------------------
    ' PROCEDURA  : Campo9_TextChanged
    ' DATA       : 18/07/13
    ' DESCRIZIONE: Quando cambia qualcosa nella TextBox
    '---------------------------------------------------------------
    Private Sub Campo9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Campo9.TextChanged

        ' The hint for Campo9 is shown only while the box is empty and has no focus.
        If Campo9.Text = "" And Campo9.Focused = False Then
            LabelCampo9.Visible = True
        Else
            LabelCampo9.Visible = False
        End If
    End Sub

#End Region

End Class
