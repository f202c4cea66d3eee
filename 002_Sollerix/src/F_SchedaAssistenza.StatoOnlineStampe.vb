Imports System.Data.OleDb
Imports Sollerix.FunzioniGenerali
Imports System.Security.Cryptography

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni varibili"


#End Region

#Region "Aggiorna e cancella stato online"

    ''' <summary>
    ''' Publishes the current repair sheet to the remote TabellaRiparazioni table. It first looks
    ''' for an existing row keyed by sheet index, VAT number and database name, then builds either
    ''' an UPDATE or an INSERT. Each text value is bound through AggiungiParametroTesto in the same
    ''' order as its "?" placeholder. Any runtime error jumps to Errore, which disposes the command,
    ''' closes the connection and shows the error text.
    ''' </summary>
    Public Sub AggiornaStatoRiparazioneOnLine()
        On Error GoTo Errore

        Dim Connessione As New OleDbConnection
        Dim Esegui As New OleDbCommand
        Dim NomeDatabase As String = ""
        ' The database name identifies which local installation owns the row, so one VAT number
        ' can have separate rows per database. An unrecognised g_TipoDatabaseUtilizzato leaves it
        ' empty.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabase = g_DBNome
            Case "SQLServerLocale"
                NomeDatabase = g_NomeDatabaseSQLLocale
            Case "inCloud"
                NomeDatabase = g_NomeDataBaseinCloud
        End Select
        ' With no article description nothing is published. The check comes before the connection
        ' is opened, so an empty sheet costs no network round trip.
        If DescrizioneArticolo.Text = "" Then Exit Sub


        Connessione.ConnectionString = "provider=sqloledb;Data Source=203.0.113.10;Initial Catalog=DBGestioneInterventi;User Id=<USER_ID>;Password=<PASSWORD>;"
        Connessione.Open()


        ' This query only tests whether a row exists. The same three-part key is reused in the
        ' UPDATE's WHERE clause and in CancellaStatoRiparazioneOnLine, so the three must stay in
        ' step.
        g_Comando = "Select * FROM TabellaRiparazioni where IndiceSchedaRiparazione = ? and PartitaIva = ? and NomeDatabase = ?"

        Esegui.CommandText = g_Comando
        Esegui.Connection = Connessione
        ' OleDb parameters are positional, so the order of adds must match the order of the "?"
        ' marks. Val turns the index text into a number, for example "12" gives 12 and an empty
        ' box gives 0.
        Esegui.Parameters.AddWithValue("?", Val(Indice.Text))
        AggiungiParametroTesto(Esegui, g_PartitaIvaInseritaInConfigurazioni)
        AggiungiParametroTesto(Esegui, NomeDatabase)

        Dim myReader As OleDb.OleDbDataReader = Esegui.ExecuteReader
        Dim RigaEsistente As Boolean = myReader.HasRows
        ' The reader is closed and the parameters cleared so the same command and connection can
        ' be reused for the write below. Otherwise the old three parameters would shift every new
        ' placeholder.
        myReader.Close()
        Esegui.Parameters.Clear()

        If RigaEsistente Then
            g_Comando = "UPDATE TabellaRiparazioni SET "
            g_Comando &= "DataAggiornamento = ?, "
            ' The timestamp is sent as text in the machine's current date format, not as a typed
            ' date.
            AggiungiParametroTesto(Esegui, CStr(Date.Now))

            g_Comando &= "IdWeb = ?, "
            AggiungiParametroTesto(Esegui, IdWeb.Text)
            g_Comando &= "DescrizioneArticolo = ?, "
            AggiungiParametroTesto(Esegui, DescrizioneArticolo.Text)
            g_Comando &= "RiparazioneEffettuata = ?, "
            AggiungiParametroTesto(Esegui, InterventoRiparazioneEffettuata.Text)
            g_Comando &= "StatoRiparazione = ?, "
            AggiungiParametroTesto(Esegui, LabelAvanzamentoRiparazione.Text)
            g_Comando &= "RagioneSociale = ?, "
            AggiungiParametroTesto(Esegui, g_RagioneSocialeInseritaInConfigurazioni)
            g_Comando &= "Indirizzo = ?, "
            AggiungiParametroTesto(Esegui, g_IndirizzoInseritoInConfigurazioni)
            g_Comando &= "Cap = ?, "
            AggiungiParametroTesto(Esegui, g_CapInseritoInConfigurazioni)
            g_Comando &= "Comune = ?, "
            AggiungiParametroTesto(Esegui, g_ComuneInseritoInConfigurazioni)
            g_Comando &= "Provincia = ?, "
            AggiungiParametroTesto(Esegui, g_ProvinciaInseritaInConfigurazioni)
            g_Comando &= "Riga1 = ?, "
            AggiungiParametroTesto(Esegui, g_Riga1InseritoInConfigurazioni)
            g_Comando &= "Riga2 = ?, "
            AggiungiParametroTesto(Esegui, g_Riga2InseritoInConfigurazioni)
            g_Comando &= "Riga3 = ?, "
            AggiungiParametroTesto(Esegui, g_Riga3InseritoInConfigurazioni)
            g_Comando &= "Email = ?, "
            AggiungiParametroTesto(Esegui, Email.Text)

            ' The InviaEmail flag is set only when the status held in StatoSchedaTMP is non-empty
            ' and differs from the status now shown, and the global email option is on. Otherwise
            ' the column is left out of the SET list and keeps its stored value.
            If Not StatoSchedaTMP = "" And Not StatoSchedaTMP = LabelAvanzamentoRiparazione.Text And g_InviaMailAClienteRiparazioni = True Then
                g_Comando &= "InviaEmail = 1, "
            End If

            ' A full progress bar marks the repair as complete. For example, with Maximum 100 and
            ' Value 100 the column becomes 1, while Value 80 gives 0.
            If AvanzamentoRiparazione.Value = AvanzamentoRiparazione.Maximum Then
                g_Comando &= "ColoraStatoVerde = 1, "
            Else
                g_Comando &= "ColoraStatoVerde = 0, "
            End If

            ' NomeDatabase is the last SET item and has no trailing comma, which keeps the SQL
            ' valid after the optional InviaEmail clause.
            g_Comando &= "NomeDatabase = ? "
            AggiungiParametroTesto(Esegui, NomeDatabase)
            g_Comando &= "WHERE IndiceSchedaRiparazione = ? and PartitaIva = ? and NomeDatabase = ?"
            ' These three WHERE parameters come after all SET parameters, matching the order of
            ' the placeholders in the finished statement.
            Esegui.Parameters.AddWithValue("?", Val(Indice.Text))
            AggiungiParametroTesto(Esegui, g_PartitaIvaInseritaInConfigurazioni)
            AggiungiParametroTesto(Esegui, NomeDatabase)
        Else
            ' The column list fixes the order of the VALUES below. Each "?" appended must be
            ' followed by its parameter in the same position, while InviaEmail and
            ' ColoraStatoVerde are written as literals and take no parameter.
            g_Comando = "INSERT INTO TabellaRiparazioni (DataPubblicazione, DataAggiornamento, CodiceLicenza, PartitaIva, IdWeb, IndiceSchedaRiparazione, DescrizioneArticolo, [RiparazioneEffettuata], StatoRiparazione, RagioneSociale, Indirizzo, Cap, Comune, Provincia, Riga1, Riga2, Riga3, Email, InviaEmail, ColoraStatoVerde, NomeDatabase) "
            g_Comando &= "VALUES ("

            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, CStr(Date.Now))
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, CStr(Date.Now))
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_CodiceLicenzaInDB)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_PartitaIvaInseritaInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, IdWeb.Text)
            g_Comando &= "?, "
            Esegui.Parameters.AddWithValue("?", Val(Indice.Text))
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, DescrizioneArticolo.Text)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, InterventoRiparazioneEffettuata.Text)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, LabelAvanzamentoRiparazione.Text)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_RagioneSocialeInseritaInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_IndirizzoInseritoInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_CapInseritoInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_ComuneInseritoInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_ProvinciaInseritaInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_Riga1InseritoInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_Riga2InseritoInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, g_Riga3InseritoInConfigurazioni)
            g_Comando &= "?, "
            AggiungiParametroTesto(Esegui, Email.Text)
            ' On a new row, InviaEmail follows only the global option, with no check of a status
            ' change, and is written straight into the SQL text.
            g_Comando &= "" & ConvertiTrueFalse(g_InviaMailAClienteRiparazioni) & ", "

            If AvanzamentoRiparazione.Value = AvanzamentoRiparazione.Maximum Then
                g_Comando &= "1, "
            Else
                g_Comando &= "0, "
            End If

            g_Comando &= "? "
            AggiungiParametroTesto(Esegui, NomeDatabase)

            g_Comando &= ")"
        End If
        Esegui.CommandText = g_Comando
        Esegui.Connection = Connessione
        ' The same command object runs the write after its CommandText is replaced. The bound
        ' parameters are the ones collected in whichever branch ran.
        Esegui.ExecuteNonQuery()
        Esegui.Dispose()

        Connessione.Close()
        On Error GoTo 0
        Exit Sub
Errore:
        ' Close is called even if the error happened before Open succeeded. The user sees only the
        ' message text and the method returns without retrying.
        Esegui.Dispose()
        Connessione.Close()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Removes the published row for this sheet, using the same index, VAT number and database-name
    ''' key that AggiornaStatoRiparazioneOnLine writes. Errors are reported in a message box in the
    ''' same way.
    ''' </summary>
    Public Sub CancellaStatoRiparazioneOnLine()
        On Error GoTo Errore

        Dim Connessione As New OleDbConnection
        Dim Esegui As New OleDbCommand

        Dim NomeDatabase As String = ""
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabase = g_DBNome
            Case "SQLServerLocale"
                NomeDatabase = g_NomeDatabaseSQLLocale
            Case "inCloud"
                NomeDatabase = g_NomeDataBaseinCloud
        End Select

        Connessione.ConnectionString = "provider=sqloledb;Data Source=203.0.113.10;Initial Catalog=DBGestioneInterventi;User Id=<USER_ID>;Password=<PASSWORD>;"
        Connessione.Open()

        g_Comando = "DELETE from TabellaRiparazioni where IndiceSchedaRiparazione = ? and PartitaIva = ?  and NomeDatabase = ?"

        Esegui.CommandText = g_Comando
        Esegui.Connection = Connessione
        Esegui.Parameters.AddWithValue("?", Val(Indice.Text))
        AggiungiParametroTesto(Esegui, g_PartitaIvaInseritaInConfigurazioni)
        AggiungiParametroTesto(Esegui, NomeDatabase)
        Esegui.ExecuteNonQuery()
        Esegui.Dispose()

        Connessione.Close()
        On Error GoTo 0
        Exit Sub
Errore:
        Esegui.Dispose()
        Connessione.Close()
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Appends one positional parameter to the command, turning Nothing into an empty string.
    ''' Because every call adds to the end of the list, callers must call it in placeholder order.
    ''' </summary>
    Private Sub AggiungiParametroTesto(ByVal Comando As OleDbCommand, ByVal Valore As String)
        If Valore Is Nothing Then Valore = ""
        Comando.Parameters.AddWithValue("?", Valore)
    End Sub

    ''' <summary>
    ''' Derives the short web code shown in IdWeb from the database type, VAT number and sheet
    ''' index, so the same three inputs always give the same code.
    ''' </summary>
    Public Sub CalcolaIdWeb()

        Dim GeneratoreHash As MD5 = System.Security.Cryptography.MD5.Create()
        Dim result As Byte() = GeneratoreHash.ComputeHash(System.Text.Encoding.UTF8.GetBytes(g_TipoDatabaseUtilizzato & g_PartitaIvaInseritaInConfigurazioni & Val(Indice.Text)))
        Dim MD5Generato As String = ""
        Dim NomeDatabase As String = ""
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                NomeDatabase = g_DBNome
            Case "SQLServerLocale"
                NomeDatabase = g_NomeDatabaseSQLLocale
            Case "inCloud"
                NomeDatabase = g_NomeDataBaseinCloud
        End Select
        ' Each hash byte is appended as its decimal text without padding, so a byte becomes 1 to 3
        ' digits. The resulting string is therefore of variable length but at least 16 characters.
        For i As Integer = 0 To result.Length - 1
            MD5Generato = MD5Generato & result(i).ToString
        Next
        ' Mid is 1-based. With a 40-character string this takes characters 1–6 and then 6
        ' characters starting at position 34, that is 34–39, so the last digit is not used.
        IdWeb.Text = Mid(MD5Generato, 1, 6) & Mid(MD5Generato, MD5Generato.Length - 6, 6)
    End Sub

#End Region

#Region "Stampe"

    ''' <summary>
    ''' Each print button follows the same pattern. It hides the conversion panel, lets
    ''' VerificaModificato cancel the action when there are unsaved changes, and stores the report
    ''' name in the shared g_ReportStampa before opening the preview form.
    ''' </summary>
    Private Sub StampaAccettazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaAccettazione.Click
        GroupBoxTrasformaIn.Visible = False

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        g_ReportStampa = "StampaAccettazione"
        ' The wait cursor covers only the time taken to show the preview form.
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StampaSchedaRiparazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSchedaRiparazione.Click
        GroupBoxTrasformaIn.Visible = False

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        ' The grid keeps a trailing entry row (the import code writes to RowCount - 2 after adding
        ' one), so a count of 1 or less means no real row has been entered. Focus is then moved to
        ' the first cell of the last row.
        If RigheAssistenza.RowCount <= 1 Then
            MsgBox("Attenzione, per poter stampare la scheda riparazione è necessario inserire almeno una riga.", MsgBoxStyle.Critical)
            RigheAssistenza.Focus()
            RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)

            Exit Sub
        End If

        g_ReportStampa = "StampaSchedaRiparazione"
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StampaSchedaIntervento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaSchedaIntervento.Click
        GroupBoxTrasformaIn.Visible = False

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        If RigheAssistenza.RowCount <= 1 Then
            MsgBox("Attenzione, per poter stampare la scheda di intervento è necessario inserire almeno una riga.", MsgBoxStyle.Critical)
            RigheAssistenza.Focus()
            RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
            Exit Sub
        End If

        g_ReportStampa = "StampaSchedaIntervento"
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub StampaModuloDiUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampaModuloDiUscita.Click
        GroupBoxTrasformaIn.Visible = False

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        g_ReportStampa = "StampaModuloUscita"
        Me.Cursor = Cursors.WaitCursor
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the online page for this sheet, using IdWeb as the last path segment. It does nothing
    ''' when IdWeb is blank and aborts if VerificaModificato refuses.
    ''' </summary>
    Private Sub LinkVisualizzaSchedaOnLine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkVisualizzaSchedaOnLine.LinkClicked
        If Trim(IdWeb.Text) = "" Then Exit Sub

        If Modificato = True Then
            If VerificaModificato() = False Then
                Exit Sub
            End If
        End If

        Dim Continua As Boolean = True
        If Continua Then
            ' When ChromeInstallato returns a path, that program is started with the URL.
            ' Otherwise the URL is handed to the system's default handler.
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://as.repairportal.example/riparazione/" & IdWeb.Text)
            Else
                Process.Start("https://as.repairportal.example/riparazione/" & IdWeb.Text)
            End If
        Else
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://as.repairportal-it.example/riparazione/" & IdWeb.Text)
            Else
                Process.Start("https://as.repairportal-it.example/riparazione/" & IdWeb.Text)
            End If

        End If

    End Sub

#End Region

#Region "Importa da app"

    ''' <summary>
    ''' Copies rows received from the app grid into the sheet's rows, after a confirmation whose
    ''' default button is No.
    ''' </summary>
    Private Sub ImportaRigheDaApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaRigheDaApp.Click
        If GrigliaRigheApp.RowCount = 0 Then
            MsgBox("Nessuna riga da importare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If MsgBox("Importare le righe inserite nell'app relative alla scheda d'intervento n° " & NumeroSchedaAssistenza.Text & " del " & DataSchedaAssistenza.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        For RigheExcel As Integer = 0 To GrigliaRigheApp.RowCount - 1
            RigheAssistenza.Rows.Add()

            ' A row with an article code in column 3 and a non-zero quantity in column 7 is loaded
            ' through InserisciArticoloInRiga using that article's type. Otherwise code,
            ' description and column 6 are copied as plain text, so a quantity of 0 always takes
            ' the plain-text path.
            If GrigliaRigheApp.Rows(RigheExcel).Cells(3).FormattedValue <> "" And Val(GrigliaRigheApp.Rows(RigheExcel).Cells(7).FormattedValue) <> 0 Then
                InserisciArticoloInRiga(GrigliaRigheApp.Rows(RigheExcel).Cells(3).FormattedValue, RigheAssistenza.RowCount - 2, TrovaDatiArticolo(GrigliaRigheApp.Rows(RigheExcel).Cells(3).FormattedValue, "Tipologia"))
                ' RowCount - 2 is the row just added, because the entry row stays last. The
                ' quantity is formatted with g_DecimaliQta decimals, for example 2 decimals turns
                ' 3 into 3.00 in the current number format.
                RigheAssistenza.Rows(RigheAssistenza.RowCount - 2).Cells(3).Value = FormatNumber(ConvertiInNumero(GrigliaRigheApp.Rows(RigheExcel).Cells(7).FormattedValue), g_DecimaliQta)
            Else
                RigheAssistenza.Rows(RigheAssistenza.RowCount - 2).Cells(0).Value = GrigliaRigheApp.Rows(RigheExcel).Cells(3).FormattedValue
                RigheAssistenza.Rows(RigheAssistenza.RowCount - 2).Cells(1).Value = GrigliaRigheApp.Rows(RigheExcel).Cells(4).FormattedValue
                RigheAssistenza.Rows(RigheAssistenza.RowCount - 2).Cells(2).Value = GrigliaRigheApp.Rows(RigheExcel).Cells(6).FormattedValue
                RigheAssistenza.Rows(RigheAssistenza.RowCount - 2).Cells(3).Value = FormatNumber(ConvertiInNumero(GrigliaRigheApp.Rows(RigheExcel).Cells(7).FormattedValue), g_DecimaliQta)
            End If
        Next
        Me.Cursor = Cursors.Default
        RigheAssistenza.Focus()
        RigheAssistenza.CurrentCell = RigheAssistenza(0, RigheAssistenza.RowCount - 1)
    End Sub
#End Region

    ''' <summary>
    ''' Returns True at the first row whose value in column NumColIvato is zero while column 9 is
    ''' non-zero. If the loop finds none it ends without Return, and the Boolean function yields its
    ''' default False.
    ''' </summary>
    Public Function ProblemiDiCalcoloSuScheda() As Boolean
        For i As Integer = 0 To RigheAssistenza.RowCount - 1
            If ConvertiInNumeroPerDB(RigheAssistenza.Rows(i).Cells(NumColIvato).FormattedValue) = 0 And ConvertiInNumeroPerDB(RigheAssistenza.Rows(i).Cells(9).FormattedValue) <> 0 Then
                Return True
            End If
        Next
    End Function


    Private Sub VisualizzaMagazziniInRighe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaMagazziniInRighe.CheckedChanged

    End Sub
End Class
