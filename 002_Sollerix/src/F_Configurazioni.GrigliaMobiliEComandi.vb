' Manages the configuration form's grid of mobile-device users and a password-gated panel of
' maintenance commands. Selecting a grid row copies its cells into the edit fields. Clicking
' column 4 or pressing Delete removes that user through CancellaUtenteDispositiviMobili, which
' reloads the grid and clears the fields. The shared flag NoGrigliaUtentiMobiliClick is raised
' after a click-driven deletion and lowered on each mouse press; while it is raised, Griglia_Click
' only clears the selection. Many small handlers set Modificato to mark unsaved settings.
' EseguiComando_Click maps a typed command name to routines that alter the schema or copy rows in
' bulk over the shared ConnessioneDB.
Imports System.Drawing.Printing
Imports System.Math
Imports ActiveReports.Viewer
Imports System.Convert
Imports System.Data.OleDb

Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "

#End Region

    ''' <summary>
    ''' Deletes the user whose key sits in IndiceUtenteDispositiviMobili. Val returns 0 for empty or
    ''' non-numeric text, so 0 means nothing is selected: "12" deletes the row with indice 12, while
    ''' "" or "abc" stops with a warning.
    ''' </summary>
    Public Sub CancellaUtenteDispositiviMobili()

        Dim ComandoLocaleDB As OleDbCommand = New OleDbCommand


        If Val(IndiceUtenteDispositiviMobili.Text) = 0 Then
            MsgBox("Attenzione selezionare l'utente da cancellare!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Answering No leaves the database and the fields untouched.
        If MsgBox("Attenzione cancellare l'utente selezionato?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then Exit Sub

        ' The numeric key is appended straight into the statement text, and the text is also left
        ' in the shared g_Comando.
        g_Comando = "DELETE from TabellaUtentiDispositiviMobili where indice = " & Val(IndiceUtenteDispositiviMobili.Text)
        ComandoLocaleDB.CommandText = g_Comando
        ComandoLocaleDB.Connection = ConnessioneDB
        ComandoLocaleDB.ExecuteNonQuery()
        ComandoLocaleDB.Dispose()

        ' The grid is reloaded before the fields are cleared, so the deleted row is gone by the
        ' time the inputs are emptied.
        AggiornaGrigliaUtentiDispositiviMobili()

        PulisciCampiGrigliaUtentiDispositiviMobili()

    End Sub

    ''' <summary>
    ''' Copies the current row into the edit controls by fixed column position: 0 key, 1 user, 2
    ''' password, 3 active, 5–13 cloud permissions, 14 calendar view. Column 4 acts as the delete
    ''' action. Inserting or reordering grid columns shifts every index below.
    ''' </summary>
    Private Sub Griglia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.Click

        ' Any failing assignment is skipped and the rest still run. For example, a cell whose text
        ' cannot convert to Boolean for a Checked property is skipped.
        On Error Resume Next

        ' Exits when no row is selected or when the grid has at most one column, for example
        ' before its data has been loaded.
        If Griglia.SelectedRows.Count = 0 Or Griglia.ColumnCount <= 1 Then Exit Sub

        ' Set after a click-driven deletion. Until the next MouseDown lowers it, click and
        ' selection events only clear the selection instead of refilling the fields.
        If NoGrigliaUtentiMobiliClick = True Then
            Griglia.ClearSelection()
            Exit Sub
        End If

        IndiceUtenteDispositiviMobili.Text = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(0).FormattedValue
        Utente.Text = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(1).FormattedValue
        Password.Text = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(2).FormattedValue
        UtenteAttivo.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(3).FormattedValue


        AmministratoreCloud.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(5).FormattedValue
        PermessiCloudAnagrafiche.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(6).FormattedValue
        PermessiCloudArticoli.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(7).FormattedValue
        PermessiCloudScadenzario.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(8).FormattedValue
        PermessiCloudScadenzarioSoloConsultazione.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(9).FormattedValue
        PermessiCloudInterventi.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(10).FormattedValue
        PermessiCloudInterventiSoloConsultazione.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(11).FormattedValue
        PermessiCloudInterventiIncaricato.Text = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(12).FormattedValue
        PermessiCloudFatturazioneElettronica.Checked = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(13).FormattedValue

        ' An empty cell 14 falls back to the "Settimanale" view, so the combo is never left blank.
        If Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(14).FormattedValue = "" Then
            PermessiCloudInterventiTipoVisualizzazioneCalendario.Text = "Settimanale"
        Else
            PermessiCloudInterventiTipoVisualizzazioneCalendario.Text = Griglia.Rows.Item(Griglia.CurrentRow.Index).Cells(14).FormattedValue
        End If

        NoGrigliaUtentiMobiliClick = False

        ' CurrentCellAddress.X is the column index. A click in column 4 deletes, with
        ' confirmation. The flag is raised afterwards so that later click or selection events on
        ' the reloaded grid do not reload fields until the user presses the mouse again.
        If Griglia.CurrentCellAddress.X = 4 Then
            CancellaUtenteDispositiviMobili()
            NoGrigliaUtentiMobiliClick = True
        End If

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' MouseDown fires before Click, so a real mouse press lowers the flag in time for
    ''' Griglia_Click to process the row.
    ''' </summary>
    Private Sub Griglia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Griglia.MouseDown

        NoGrigliaUtentiMobiliClick = False

    End Sub

    Private Sub Griglia_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellMouseLeave

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' A hand cursor over column 4 marks the delete column. CellMouseLeave restores the default
    ''' cursor when the pointer leaves a cell.
    ''' </summary>
    Private Sub Griglia_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseMove
        If e.ColumnIndex = 4 Then

            Cursor = Cursors.Hand

        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Griglia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Griglia.KeyPress

        Dim CodiceCar As Int16 = Strings.Asc(e.KeyChar)

        ' Character code 27 is Escape, which clears the edit fields.
        If CodiceCar = 27 Then

            PulisciCampiGrigliaUtentiDispositiviMobili()

        End If
    End Sub

    ''' <summary>
    ''' Keyboard navigation and programmatic selection load the fields the same way a click does.
    ''' Griglia_Click ignores its arguments, so the values passed here have no effect. When no rows
    ''' are selected, the fields are emptied.
    ''' </summary>
    Private Sub Griglia_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Griglia.SelectionChanged

        If Griglia.SelectedRows.Count > 0 Then
            Griglia_Click("", AcceptButton)
        Else
            PulisciCampiGrigliaUtentiDispositiviMobili()
        End If

    End Sub

    Private Sub Griglia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Griglia.KeyDown

        ' Suppressing Enter keeps the DataGridView from moving the current cell down a row.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If

        ' Delete goes through the same confirmation and deletion path as a click on column 4.
        If e.KeyCode = Keys.Delete Then
            CancellaUtenteDispositiviMobili()
        End If

    End Sub

    ''' <summary>
    ''' One-shot timer: it clears the grid selection once, then turns itself off so later selections
    ''' are kept.
    ''' </summary>
    Private Sub TimerTabUtentiDispositiviMobili_Tick(sender As System.Object, e As System.EventArgs) Handles TimerTabUtentiDispositiviMobili.Tick

        Griglia.ClearSelection()
        TimerTabUtentiDispositiviMobili.Stop()
        TimerTabUtentiDispositiviMobili.Enabled = False
    End Sub

    Private Sub ImportoMinimoLiquidazioneIva_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ImportoMinimoLiquidazioneIva.KeyPress
        Dim CodiceCar As Int16 = Strings.Asc(e.KeyChar)

        ' Code 46 is the period. It is rewritten as a comma decimal separator, so typing 12.5
        ' shows 12,5.
        If CodiceCar = 46 Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub TipoCassaFatturaPA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoCassaFatturaPA.SelectedIndexChanged
        ' Modificato marks the settings as changed, so they count as unsaved.
        Modificato = True
    End Sub

    Private Sub AbilitaMacro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbilitaMacro.CheckedChanged
        ' Runs on programmatic changes too, so the macro group follows the checkbox even while
        ' values are being loaded.
        GroupBoxMacro.Enabled = AbilitaMacro.Checked
    End Sub

    Private Sub AbilitaMacro_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbilitaMacro.MouseUp
        ' MouseUp rather than CheckedChanged marks the form modified only for mouse clicks, not
        ' when code sets the checkbox. Toggling with the keyboard does not raise MouseUp.
        Modificato = True
    End Sub

    Private Sub InserisciCassaMacro_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InserisciCassaMacro.MouseUp
        Modificato = True
    End Sub

    Private Sub AbilitaRitenutaCassaMacro_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbilitaRitenutaCassaMacro.MouseUp
        Modificato = True
    End Sub

    Private Sub InserisciINPSMacro_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InserisciINPSMacro.MouseUp
        Modificato = True
    End Sub

    Private Sub AbilitaRitenutaMacroINPS_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AbilitaRitenutaMacroINPS.MouseUp
        Modificato = True
    End Sub

    Private Sub ApplicaRitenutaATutteLeRigheMacro_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ApplicaRitenutaATutteLeRigheMacro.MouseUp
        Modificato = True
    End Sub

    Private Sub DisabilitaeSollerix_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DisattivaeSollerix.MouseUp
        Modificato = True
    End Sub

    Private Sub TipoAttivita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoAttivita.SelectedIndexChanged
        Modificato = True
    End Sub

    Private Sub TipoVendita_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TipoVendita.SelectedIndexChanged
        Modificato = True
    End Sub

    ''' <summary>
    ''' Runs a maintenance routine only when the trimmed password field equals the fixed string and
    ''' a command name is present. Names must match exactly after trimming, with case; an unknown
    ''' name matches no Case and nothing happens.
    ''' </summary>
    Private Sub EseguiComando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EseguiComando.Click

        If Trim(PasswordComando.Text) <> "COMMAND_PASSWORD_PLACEHOLDER" Then
            Exit Sub
        End If

        If Trim(ComandoDaEseguire.Text) = "" Then
            Exit Sub
        End If

        Select Case Trim(ComandoDaEseguire.Text)

            Case "Riallinea001"

                RiallineaTabellaRiferimentiDocumentiSQLServer()

            Case "ModificaCampiDatabase"
                ModificaCampiDatabase()

            Case "DuplicaCodiceArticoloInCodiceABarre"

                DuplicaCodiceArticoloInCodiceABarre()

            Case "CancellaAnagraficheAsso"

                CancellaAnagraficheAsso()

        End Select

    End Sub

    ''' <summary>
    ''' Cloud-only routine. It adds two INT columns to TabellaRiferimentiDocumenti and copies each
    ''' row's IndiceDocumentoAssociato and IndiceDocumentoRiferimento into them. The closing message
    ''' asks for the old columns to be removed by hand.
    ''' </summary>
    Public Sub RiallineaTabellaRiferimentiDocumentiSQLServer()

        ' Each failing statement shows its error text, then Resume Next continues with the
        ' following statement. Rerunning after the columns exist therefore reports the ALTER
        ' errors and still performs the copy.
        On Error GoTo Errore

        Dim ComandoLocaleDB As OleDbCommand = New OleDbCommand
        Dim Comando2LocaleDB As OleDbCommand = New OleDbCommand

        Cursor = Cursors.WaitCursor

        ' When g_ArchivioinCloud is False the connection is the local Access file, so the fields
        ' are cleared and nothing is changed.
        If g_ArchivioinCloud = False Then
            MsgBox("Funzione non eseguibile su database locale MS Access!", MsgBoxStyle.Critical)
            ComandoDaEseguire.Text = ""
            PasswordComando.Text = ""
            Cursor = Cursors.Default
            Exit Sub
        End If

        Dim Comando As String

        Comando = "ALTER TABLE TabellaRiferimentiDocumenti ADD IndiceDocumentoAssociato2 INT"
        ComandoLocaleDB.CommandText = Comando
        ComandoLocaleDB.Connection = ConnessioneDB
        ComandoLocaleDB.ExecuteNonQuery()
        ComandoLocaleDB.Dispose()

        Comando = "ALTER TABLE TabellaRiferimentiDocumenti ADD IndiceDocumentoRiferimento2 INT"
        ComandoLocaleDB.CommandText = Comando
        ComandoLocaleDB.Connection = ConnessioneDB
        ComandoLocaleDB.ExecuteNonQuery()
        ComandoLocaleDB.Dispose()

        ' Collects one UPDATE per row, separated by semicolons. A row with Indice 7, associated 3
        ' and reference 5 yields "UPDATE TabellaRiferimentiDocumenti SET IndiceDocumentoAssociato2
        ' = 3, IndiceDocumentoRiferimento2 = 5 WHERE Indice = 7 ;".
        Dim ComandoComplessivo As String = ""

        Comando = "Select * FROM TabellaRiferimentiDocumenti where indice > 0"

        ComandoLocaleDB.CommandText = Comando
        ComandoLocaleDB.Connection = ConnessioneDB

        Dim MyReader As OleDbDataReader
        MyReader = ComandoLocaleDB.ExecuteReader
        If MyReader.HasRows Then

            Do While MyReader.Read

                Comando = "UPDATE TabellaRiferimentiDocumenti SET "

                Comando = Comando & "IndiceDocumentoAssociato2 = " & MyReader("IndiceDocumentoAssociato") & ", "
                Comando = Comando & "IndiceDocumentoRiferimento2 = " & MyReader("IndiceDocumentoRiferimento") & " "

                Comando = Comando & "WHERE Indice = " & MyReader("Indice") & " "
                ComandoComplessivo = ComandoComplessivo & Comando & ";"

            Loop

        End If
        ' The batch runs only after the reader is closed, on a second command object.
        MyReader.Close()

        'se lavoro in cloud

        If g_ArchivioinCloud = True And ComandoComplessivo <> "" Then


            ' The whole batch passes through TraduciQueryPerSQL before it is sent as a single
            ' command. An empty batch, meaning no rows, is skipped by the condition above.
            ComandoComplessivo = TraduciQueryPerSQL(ComandoComplessivo)

            Comando2LocaleDB.CommandText = ComandoComplessivo
            Comando2LocaleDB.Connection = ConnessioneDB
            Comando2LocaleDB.ExecuteNonQuery()
            Comando2LocaleDB.Dispose()


        End If

        ' Both fields are cleared, so the command and password must be typed again for the next
        ' run.
        ComandoDaEseguire.Text = ""
        PasswordComando.Text = ""


        Cursor = Cursors.Default


        MsgBox("Comando eseguito!" & vbCrLf & "(cancellare i campi old)", MsgBoxStyle.Information)

        On Error GoTo 0
        Exit Sub

Errore:

        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Resume Next

    End Sub

    ''' <summary>
    ''' Converts the same 19 columns in both branches. The quantity columns of
    ''' TabellaMovimentiArticoli (five) and TabellaRighe (four) become floating point, and the index
    ''' columns become 32-bit integers. Access gets DOUBLE/LONG, SQL Server gets FLOAT/INT.
    ''' </summary>
    Public Sub ModificaCampiDatabase()

        Dim ComandoLocaleDB As OleDbCommand = New OleDbCommand

        Cursor = Cursors.WaitCursor

        ' The Access branch sends one ALTER per command, because Jet executes a single statement
        ' per command text. There is no error handler, so the first failure throws out of the
        ' method, leaves the wait cursor on, and skips the remaining alterations.
        If g_ArchivioinCloud = False Then

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Scarica DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Carica DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Impegna DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaPerCliente DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()

            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaAFornitore DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN Scarica DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN Carica DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN Impegna DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()

            g_Comando = "ALTER TABLE TabellaRighe ALTER COLUMN OrdinaPerCliente DOUBLE"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()

            g_Comando = "ALTER TABLE TabellaAnagrafiche ALTER COLUMN OrdinamentoNumerico LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaDiarioPresenze ALTER COLUMN IndiceDipendente LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoAssociato LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoRiferimento LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaCodiciABarre ALTER COLUMN IndiceArticoloAssociato LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceArticoloAssociato LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceFornitore LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaCodiciFatturaPA ALTER COLUMN IndiceArticoloAssociato LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaDatiAggiuntiviPA ALTER COLUMN IndiceDocumento LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


            g_Comando = "ALTER TABLE TabellaAssociataDatiAggiuntiviPA ALTER COLUMN IndiceDocumento LONG"
            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()


        Else

            ' On SQL Server all nineteen ALTER statements are joined with semicolons and executed
            ' as one batch.
            g_Comando = "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Scarica FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Carica FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN Impegna FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaPerCliente FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaMovimentiArticoli ALTER COLUMN OrdinaAFornitore FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaRighe ALTER COLUMN Scarica FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaRighe ALTER COLUMN Carica FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaRighe ALTER COLUMN Impegna FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaRighe ALTER COLUMN OrdinaPerCliente FLOAT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaAnagrafiche ALTER COLUMN OrdinamentoNumerico INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaDiarioPresenze ALTER COLUMN IndiceDipendente INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoAssociato INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaRiferimentiDocumenti ALTER COLUMN IndiceDocumentoRiferimento INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaCodiciABarre ALTER COLUMN IndiceArticoloAssociato INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceArticoloAssociato INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaFornitoriArticoli ALTER COLUMN IndiceFornitore INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaCodiciFatturaPA ALTER COLUMN IndiceArticoloAssociato INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaDatiAggiuntiviPA ALTER COLUMN IndiceDocumento INT; "

            g_Comando = g_Comando & "ALTER TABLE TabellaAssociataDatiAggiuntiviPA ALTER COLUMN IndiceDocumento INT; "

            ComandoLocaleDB.CommandText = g_Comando
            ComandoLocaleDB.Connection = ConnessioneDB
            ComandoLocaleDB.ExecuteNonQuery()
            ComandoLocaleDB.Dispose()

        End If


        Cursor = Cursors.Default

        MsgBox("Comando eseguito!", MsgBoxStyle.Information)


    End Sub


    ''' <summary>
    ''' Creates a barcode row for every article with indice &gt; 0. The article code is used both as
    ''' CodiceArticoloAssociato and as CodiceABarre, the article's Indice goes into
    ''' IndiceArticoloAssociatoOK, and Attivo is set to 1. Nothing here checks for existing barcode
    ''' rows, so each run queues the inserts again.
    ''' </summary>
    Public Sub DuplicaCodiceArticoloInCodiceABarre()

        Dim ComandoLocaleDB As OleDbCommand = New OleDbCommand
        Dim updLocaleDB As OleDbCommand = New OleDbCommand

        Cursor = Cursors.WaitCursor

        Dim Comando As String

        Comando = "Select * FROM TabellaArticoli where indice > 0 "

        ComandoLocaleDB.CommandText = Comando
        ComandoLocaleDB.Connection = ConnessioneDB

        ' Statements are collected while reading and executed only afterwards.
        Dim ComandiInsert As New System.Collections.Generic.List(Of String)
        Dim MyReader As OleDbDataReader
        MyReader = ComandoLocaleDB.ExecuteReader
        Try
        If MyReader.HasRows Then

            Do While MyReader.Read

                ' Article Indice 42 with code A1 produces values (42,'A1', 'A1', 1).
                g_Comando = "INSERT INTO TabellaCodiciABarre (IndiceArticoloAssociatoOK, CodiceArticoloAssociato, CodiceABarre, Attivo)"
                g_Comando = g_Comando & "VALUES ("
                g_Comando = g_Comando & "" & MyReader("Indice") & ","
                g_Comando = g_Comando & "" & "'" & ConvertiInStringa(MyReader("Codice")) & "', "
                g_Comando = g_Comando & "" & "'" & ConvertiInStringa(MyReader("Codice")) & "', "
                g_Comando = g_Comando & "" & "1"
                g_Comando = g_Comando & ")"

                ComandiInsert.Add(g_Comando)

            Loop
        End If
        MyReader.Close()

        ' The inserts run after MyReader is closed, so the reader no longer holds the connection.
        For Each ComandoInsert As String In ComandiInsert
            updLocaleDB.CommandText = ComandoInsert
            updLocaleDB.Connection = ConnessioneDB
            updLocaleDB.ExecuteNonQuery()
            updLocaleDB.Dispose()
        Next
        Finally
            ' The Finally block closes the reader and restores the cursor even when an insert
            ' throws. The confirmation message below appears only when every insert succeeded.
            MyReader.Close()
            Cursor = Cursors.Default
        End Try

        MsgBox("Comando Eseguito!", MsgBoxStyle.Information)

    End Sub

End Class
