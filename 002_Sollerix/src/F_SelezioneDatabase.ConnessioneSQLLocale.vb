' Handlers for the database selection form's local SQL Server connection, maintenance actions and
' path settings. The Connetti click checks the five connection fields in order and only then calls
' VerificaConnessioneSQLLocale, which the timer also calls once on its first tick.
' RimuoviVersioneDatabasePerOttimizzazione resets the version table, deletes three files and
' removes rows with empty keys through the shared ConnessioneDB. Manually entered folders are
' checked and written to the configuration ini under the shared folder before the Access list is
' reloaded.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    Private Sub ConnettiSQLLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnettiSQLLocale.Click
        ' Each field is trimmed, so blanks count as empty; the first empty field gets a message
        ' and focus, and nothing after it is checked.
        If Trim(IndirizzoSQLLocale.Text) = "" Then
            MsgBox("Valorizzare correttamente l'indirizzo dell'istanza del database SQL!", MsgBoxStyle.Critical)
            IndirizzoSQLLocale.Focus()
            Exit Sub
        End If
        If Trim(PortaSQLLocale.Text) = "" Then
            MsgBox("Valorizzare correttamente la porta del database SQL!", MsgBoxStyle.Critical)
            PortaSQLLocale.Focus()
            Exit Sub
        End If
        If Trim(NomeDatabaseSQLLocale.Text) = "" Then
            MsgBox("Valorizzare correttamente il nome del database SQL!", MsgBoxStyle.Critical)
            NomeDatabaseSQLLocale.Focus()
            Exit Sub
        End If
        If Trim(UtenteSQLLocale.Text) = "" Then
            MsgBox("Valorizzare correttamente l'utente del database SQL!", MsgBoxStyle.Critical)
            UtenteSQLLocale.Focus()
            Exit Sub
        End If
        If Trim(PasswordSQLLocale.Text) = "" Then
            MsgBox("Valorizzare correttamente la password del database SQL!", MsgBoxStyle.Critical)
            PasswordSQLLocale.Focus()
            Exit Sub
        End If
        ' Reached only when all five fields, password included, hold some non-blank text.
        VerificaConnessioneSQLLocale()
    End Sub

    Private Sub LabelSbloccaCampiSQLServerLocale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSbloccaCampiSQLServerLocale.Click
        ' Unlocking is one-way here: the label is hidden, so the fields stay editable until other
        ' code locks them again.
        GroupBoxDatiConnessioneSQLServerLocale.Enabled = True
        LabelSbloccaCampiSQLServerLocale.Visible = False
        IndirizzoSQLLocale.Focus()
    End Sub

    ''' <summary>
    ''' Copies the text as typed into the globals, without trimming or the checks done in the
    ''' Connetti click.
    ''' </summary>
    Sub CaricaParametriConnessioneSQLServerLocale()
        g_IndirizzoSQLLocale = IndirizzoSQLLocale.Text
        g_PortaSQLLocale = PortaSQLLocale.Text
        g_NomeDatabaseSQLLocale = NomeDatabaseSQLLocale.Text
        g_UtenteSQLLocale = UtenteSQLLocale.Text
        g_PasswordSQLLocale = PasswordSQLLocale.Text
    End Sub

    Private Sub TimerTestConnessioneSQLLocale_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTestConnessioneSQLLocale.Tick
        ' The test runs before the timer is stopped, so each start of the timer yields a single
        ' delayed test.
        VerificaConnessioneSQLLocale()
        TimerTestConnessioneSQLLocale.Stop()
        TimerTestConnessioneSQLLocale.Enabled = False
    End Sub

    Private Sub ApriCartellaDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriCartellaDatabaseToolStripMenuItem.Click
        ' A blank or missing folder makes Process.Start fail, and the error is dropped without a
        ' message.
        On Error Resume Next
        Process.Start(Trim(CartellaArchivi.Text))
        On Error GoTo 0
    End Sub
    Sub RimuoviVersioneDatabasePerOttimizzazione()
        ' With Resume Next every step runs even if an earlier one fails, so the file deletions and
        ' the cleanup batch still run after a failed update.
        On Error Resume Next
        Dim ComandoSQL As New OleDbCommand
        Dim Query As String
        ' Every row with indice above zero gets version '0.0.0'.
        Query = "UPDATE TabellaVersione SET Versione = '0.0.0' WHERE indice > 0"
        ComandoSQL.CommandText = Query
        ComandoSQL.Connection = ConnessioneDB
        ComandoSQL.ExecuteNonQuery()
        ComandoSQL.Dispose()

        ' Each of the three files is deleted only if it exists at its global path.
        If File.Exists(g_PercorsoDBLSollerix) Then
            File.Delete(g_PercorsoDBLSollerix)
        End If

        If File.Exists(g_PercorsoDBFESollerix) Then
            File.Delete(g_PercorsoDBFESollerix)
        End If

        If File.Exists(g_PercorsoDBNSOSollerix) Then
            File.Delete(g_PercorsoDBNSOSollerix)
        End If

        ' The deletes are joined into one batch separated by semicolons, and the text returned by
        ' TraduciQueryPerSQL is what runs.
        Query = "DELETE FROM TabellaArticoli where Codice = '' or isnull(Codice); "
        Query += "DELETE FROM TabellaMagazziniAssociataArticoli where CodiceArticoloAssociato = '' or isnull(CodiceArticoloAssociato); "
        Query += "DELETE FROM TabellaLotti where (IndiceArticoloAssociato = 0 or isnull(IndiceArticoloAssociato)) and (CodiceArticoloAssociato = '' or isnull(CodiceArticoloAssociato)); "
        ' 34 is the length of 'F_EsportazioneXML_CausaleDocumento', so LEFT matches every variable
        ' whose name starts with that prefix.
        Query += "DELETE FROM TabellaVariabili where LEFT(NomeVariabile,34) = 'F_EsportazioneXML_CausaleDocumento' and (ValoreString = '' or isnull(ValoreString)); "
        ' Likewise 51 is the length of the 'F_EsportazioneXML_AbilitaSezioneAltriDatiGestionali'
        ' prefix; only rows whose ValoreInteger is 0 go.
        Query += "DELETE FROM TabellaVariabili where LEFT(NomeVariabile,51) = 'F_EsportazioneXML_AbilitaSezioneAltriDatiGestionali' and ValoreInteger = 0; "
        Query += "DELETE FROM TabellaTipologieDiarioPresenze where Tipologia = '' or isnull(Tipologia); "
        Query += "DELETE FROM TabellaDiarioPresenze where Tipologia = '' or isnull(Tipologia); "
        ' Unlike the other deletes, only empty strings are matched here, not null values.
        Query += "DELETE FROM TabellaAnagrafiche where Codice = '' or RagioneSociale = ''; "
        Query += "DELETE FROM TabellaCodiciABarre where IndiceArticoloAssociatoOK = 0 or isnull(IndiceArticoloAssociatoOK) "
        Query = TraduciQueryPerSQL(Query)

        ComandoSQL.CommandText = Query
        ComandoSQL.Connection = ConnessioneDB
        ComandoSQL.ExecuteNonQuery()
        ComandoSQL.Dispose()
        On Error GoTo 0
    End Sub
    Private Sub OttimizzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OttimizzaToolStripMenuItem.Click
        ' Only the check mark flips; the same message appears whether optimization was switched on
        ' or off.
        If OttimizzaToolStripMenuItem.Checked Then
            OttimizzaToolStripMenuItem.Checked = False
        Else
            OttimizzaToolStripMenuItem.Checked = True
        End If
        MsgBox("Ottimizzazione impostata, accedere al database per completare la procedura di riallineamento del database!", vbExclamation)
    End Sub

    Private Sub RinnovaOraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RinnovaOraToolStripMenuItem.Click
        On Error Resume Next
        ' The test-cloud branch puts the escaped g_PartitaIvaCloud in the address, the other
        ' branch the escaped CloudCode text; appending "" turns Nothing into an empty string
        ' before escaping.
        If g_DatabaseInCloudTEST = True Then
            ' A non-empty result is used as the program to launch with the address as argument;
            ' otherwise the address is opened through the shell.
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://www.negozio.example/acquisto/index/piva/" + Uri.EscapeDataString(g_PartitaIvaCloud & "") + "/cod/SollerixCloud")
            Else
                Process.Start("https://www.negozio.example/acquisto/index/piva/" + Uri.EscapeDataString(g_PartitaIvaCloud & "") + "/cod/SollerixCloud")
            End If
        Else
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), "https://www.negozio.example/acquisto/index/attivazione/" + Uri.EscapeDataString(CloudCode.Text & "") + "/cod/SollerixCloud")
            Else
                Process.Start("https://www.negozio.example/acquisto/index/attivazione/" + Uri.EscapeDataString(CloudCode.Text & "") + "/cod/SollerixCloud")
            End If
        End If
        On Error GoTo 0
    End Sub

    Private Sub InserisciManualmentePercorsoBackup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InserisciManualmentePercorsoBackup.Click
        Dim PercorsoManuale As String
        PercorsoManuale = InputBox("Inserisci il percorso della cartella in cui salvare i backup del database:", "Percorso Backup")
        ' The folder must exist and must not be blank; both tests are evaluated since Or does not
        ' short-circuit.
        If Directory.Exists(PercorsoManuale) = False Or Trim(PercorsoManuale) = "" Then

            MsgBox("Attenzione, percorso non corretto!", vbCritical)
        Else
            ScriviLogGenericoSuTXT(DateTime.Now & " - Modificato percorso cartella backup (inserimento manuale del percorso)")
            PercorsoBackupArchivi.Text = PercorsoManuale
            ' Stored as PercorsoBackupArchivi in the Configurazioni section of the configuration
            ' file in the shared folder.
            ScriviSuIni(g_CartellaCondivisa + "\" + g_FileConfigurazioni, "Configurazioni", "PercorsoBackupArchivi", PercorsoBackupArchivi.Text, False)
        End If
    End Sub
    Private Sub InserisciManualmentePercorsoDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciManualmentePercorsoDatabase.Click
        Dim PercorsoManuale As String
        PercorsoManuale = InputBox("Inserisci il percorso della cartella dei database:", "Percorso Cartella Database")
        If Directory.Exists(PercorsoManuale) = False Or Trim(PercorsoManuale) = "" Then

            MsgBox("Attenzione, percorso non corretto!", vbCritical)
        Else
            ' The comparison is on the exact text, before any change to the chosen path.
            If PercorsoBackupArchivi.Text = PercorsoManuale Then
                MsgBox("Attenzione, la cartella dei database e quella dei backup non possono coincidere!", vbCritical)
                Exit Sub
            End If
            CartellaArchivi.Text = PercorsoManuale
            ' If the chosen folder itself holds dbms.mdb, its parent is stored instead, e.g.
            ' C:\Dati\Archivio becomes C:\Dati.
            If File.Exists(CartellaArchivi.Text + "\dbms.mdb") = True Then
                CartellaArchivi.Text = Path.GetDirectoryName(CartellaArchivi.Text)
            End If
            ScriviSuIni(g_CartellaCondivisa + "\" + g_FileConfigurazioni, "Configurazioni", "PercorsoDB", CartellaArchivi.Text, False)
            ' The selection is cleared so the reload does not keep a database from the old folder.
            DatabaseAccessSelezionato.Text = ""
            CaricaDatabaseAccess()
            ScriviLogGenericoSuTXT(DateTime.Now & " - Modificato percorso cartella archivi")
            CaricaDatabaseAccess()
        End If
    End Sub

End Class
