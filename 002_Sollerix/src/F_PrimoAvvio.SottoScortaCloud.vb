' Handles events on the start form. GrigliaSottoScorta, the under-stock grid, uses column 8 as a
' 0/1 selection flag, and CreaOrdine_LinkClicked copies the flagged rows into a new OF document on
' F_Documenti. CaricaDocumentiInMenu and CaricaDocumentiIngressoInMenu rebuild the "new document"
' menus from the shared ConnessioneDB connection, and an hourly timer keeps the cloud access date
' written through that same connection. The remaining handlers open other forms or links. The
' methods also share the globals g_Comando, g_Utente and AggiornareContenutiGroupBoxInfoAvvio.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Threading

Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    '***************************************************
    '*******************Variabili***********************

    Private Sub GrigliaMemo_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaMemo.CellMouseMove
        ' Only column 5 of GrigliaMemo gets the hand cursor; any other column puts the default
        ' cursor back, so the pointer never stays a hand after leaving that column.
        If e.ColumnIndex = 5 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any error from Process.Start, such as link data that cannot be opened, is ignored, so
        ' the click does nothing instead of raising an error.
        On Error Resume Next

        ' The link data is converted to text and handed to the shell, which opens it with the
        ' handler registered for that kind of address.
        Dim Url = CStr(e.Link.LinkData)
        Process.Start(Url)

        On Error GoTo 0
    End Sub

    Private Sub EseguiBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EseguiBackup.Click
        ' Errors are ignored, so a failure to show F_Backup or to focus its control leaves the
        ' click silent.
        On Error Resume Next

        F_Backup.Show()
        ' Setting Normal after Show restores the form if it was left minimized, so the focus call
        ' below reaches a visible control.
        F_Backup.WindowState = FormWindowState.Normal
        F_Backup.SelezioneDestinazioneBackup.Focus()

        On Error GoTo 0
    End Sub

    Private Sub GrigliaSottoScorta_Click(sender As Object, e As EventArgs) Handles GrigliaSottoScorta.Click
        ' CurrentCellAddress.X is the current column index. Clicking column 8 flips its value
        ' between 1 and 0, and any value that is not 1, including an empty cell, becomes 1. The
        ' first click on an unset row therefore selects it.
        If GrigliaSottoScorta.CurrentCellAddress.X = 8 Then
            If GrigliaSottoScorta.Rows(GrigliaSottoScorta.CurrentRow.Index).Cells(8).Value = 1 Then
                GrigliaSottoScorta.Rows(GrigliaSottoScorta.CurrentRow.Index).Cells(8).Value = 0
            Else
                GrigliaSottoScorta.Rows(GrigliaSottoScorta.CurrentRow.Index).Cells(8).Value = 1
            End If
        End If

        ' The selection highlight is cleared after every click, so the 0/1 value in column 8 is
        ' the only visible sign of which rows are chosen.
        GrigliaSottoScorta.ClearSelection()
    End Sub

    Private Sub GrigliaSottoScorta_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles GrigliaSottoScorta.CellMouseLeave
        ' Leaving any cell restores the default cursor, which covers leaving the grid while over
        ' column 8.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaSottoScorta_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GrigliaSottoScorta.CellMouseMove
        If e.ColumnIndex = 8 Then
            Me.Cursor = Cursors.Hand
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no row has 1 in column 8 and stops at the first row that does. An empty
    ''' grid also gives True. CreaOrdine_LinkClicked uses it as its first guard.
    ''' </summary>
    Function NessunArticoloSelezionato() As Boolean
        Dim IndiceScorte As Integer
        Dim NessunArticolo As Boolean = True


        For IndiceScorte = 0 To GrigliaSottoScorta.RowCount - 1
            If GrigliaSottoScorta.Rows(IndiceScorte).Cells(8).Value = 1 Then
                NessunArticolo = False

                Exit For
            End If
        Next

        Return NessunArticolo
    End Function

    '---------------------------------------
    ' Creare un ordine a fornitore con gli articoli sotto scorta
    '---------------------------------------
    Private Sub CreaOrdine_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles CreaOrdine.LinkClicked
        Dim Risposta As Boolean
        Dim IndiceScorte As Integer
        Dim Documento As Boolean
        Dim NessunArticolo As Boolean

        ' With nothing flagged the method exits silently, before any check or question to the
        ' user.
        NessunArticolo = NessunArticoloSelezionato()

        If NessunArticolo Then
            Exit Sub
        End If

        ' Two conditions must hold before an order is built: the OF document type must exist, and
        ' its OrdinaAFornitore parameter must equal 1. Risposta is reused here as a "stop" flag,
        ' so True means abort.
        Documento = EsistenzaCodiceDocumento("OF")

        If Documento Then
            Risposta = Not (TrovaParametriDocumento("OF", "OrdinaAFornitore") = 1)
            If Risposta Then
                MsgBox("Il parametro ""Imposta come ordinato a Fornitore"" nel documento (OF) è stato disabilitato, impossibile procedere!", vbCritical)
                Exit Sub
            End If
        Else
            MsgBox("Il documento a fornitore (OF) non esiste più, impossibile procedere!", vbCritical)

            Exit Sub
        End If

        ' The flag stays False while the document grid is being filled and is set back to True
        ' only after the last row is copied.
        AggiornareContenutiGroupBoxInfoAvvio = False

        Risposta = MsgBox("Creare l'ordine a fornitore (OF) con gli articoli selezionati?", vbYesNo + vbQuestion) = vbNo

        If Risposta Then
            Exit Sub
        End If

        ' An open F_Documenti is closed first, so the order starts in a fresh form. The DoEvents
        ' calls let the close and the show finish processing before the form's controls are
        ' written.
        Risposta = F_Documenti.Visible
        If Risposta Then
            F_Documenti.Close()
        End If
        Application.DoEvents()
        F_Documenti.Show()
        Application.DoEvents()

        ' The document code is set before DimensionaGrigliaRighe runs, and the row grid is laid
        ' out before any row is added.
        F_Documenti.CodiceDocumento.Text = "OF"

        F_Documenti.DimensionaGrigliaRighe()

        ' The document row index counts only the copied rows, separately from the grid index. With
        ' grid rows 0 and 3 flagged, they become document rows 0 and 1.
        Dim IndiceRigaDocumento As Integer = 0

        For IndiceScorte = 0 To GrigliaSottoScorta.RowCount - 1
            Risposta = GrigliaSottoScorta.Rows(IndiceScorte).Cells(8).Value = 1

            If Risposta Then
                F_Documenti.Righe.Rows.Add(1)
                Application.DoEvents()

                ' Grid column 1 holds the article code. It fills document cell 0 and is also the
                ' key for the three TrovaDatiArticolo lookups below. Columns 2, 3, 6 and 7 map to
                ' document cells 1, 2, 3 and 4.
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(0).Value = GrigliaSottoScorta.Rows(IndiceScorte).Cells(1).FormattedValue

                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(1).Value = GrigliaSottoScorta.Rows(IndiceScorte).Cells(2).FormattedValue
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(2).Value = GrigliaSottoScorta.Rows(IndiceScorte).Cells(3).FormattedValue
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(3).Value = GrigliaSottoScorta.Rows(IndiceScorte).Cells(6).FormattedValue

                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(9).Value = TrovaDatiArticolo(GrigliaSottoScorta.Rows(IndiceScorte).Cells(1).FormattedValue, "CodiceIva")
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(4).Value = GrigliaSottoScorta.Rows(IndiceScorte).Cells(7).FormattedValue
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(7).Value = TrovaDatiArticolo(GrigliaSottoScorta.Rows(IndiceScorte).Cells(1).FormattedValue, "Sconto1Acquisto")
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(8).Value = TrovaDatiArticolo(GrigliaSottoScorta.Rows(IndiceScorte).Cells(1).FormattedValue, "Sconto2Acquisto")

                ' The row total is computed only after the other cells of this row have been
                ' filled. It is then formatted to g_DecimaliValuta decimal places.
                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(10).Value = FormatNumber(F_Documenti.TotaleRiga(IndiceRigaDocumento), g_DecimaliValuta)

                F_Documenti.Righe.Rows(IndiceRigaDocumento).Cells(13).Value = 1

                IndiceRigaDocumento += 1

                Application.DoEvents()
            End If
        Next

        AggiornareContenutiGroupBoxInfoAvvio = True
        F_Documenti.Righe.ClearSelection()

        ' Document totals are calculated once, after every flagged row has been copied.
        F_Documenti.CalcolaTotali()
    End Sub

    Private Sub SelTutti_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelTutti.LinkClicked
        Dim IndiceScorte As Integer

        For IndiceScorte = 0 To GrigliaSottoScorta.RowCount - 1
            ' Writes 1 into column 8 of every row, which is the same value a click in that column
            ' sets. NessunArticoloSelezionato then returns False for a non-empty grid.
            GrigliaSottoScorta.Rows(IndiceScorte).Cells(8).Value = 1
        Next
    End Sub

    Private Sub DeselTutti_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeselTutti.LinkClicked
        Dim IndiceScorte As Integer

        For IndiceScorte = 0 To GrigliaSottoScorta.RowCount - 1
            ' Writes 0 into every row, so CreaOrdine_LinkClicked will exit at its first guard
            ' until a row is flagged again.
            GrigliaSottoScorta.Rows(IndiceScorte).Cells(8).Value = 0
        Next
    End Sub

    Private Sub F_PrimoAvvio_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Both flags are cleared before PanelInfo.Refresh() forces an immediate repaint at the new
        ' size.
        NonEseguireDisegnaBordiPanel = False
        NonEseguireDisegnaBordiPanelAggiornamentoNecessario = False

        PanelInfo.Refresh()
    End Sub

    '-----------------------------------------------------------------------
    ' Caricare i documenti presenti nella cartella "Documenti" sotto il menù
    ' principale "Nuovo documento".
    '-----------------------------------------------------------------------
    Public Sub CaricaDocumentiInMenu()
        ' The menu is rebuilt from scratch on each call. If the query fails, errors are ignored:
        ' the loop is skipped and only the fixed entries are appended.
        On Error Resume Next

        Dim Comandino = New OleDb.OleDbCommand
        Dim Ricerca As OleDbDataReader
        Dim Documenti As ToolStripMenuItem
        Dim Predefinito As Integer

        ' The parent item's font and colour are reset first, so styling from a previous default
        ' document does not survive the rebuild.
        NuovoDocumento.DropDownItems.Clear()

        NuovoDocumento.Font = New Font("Arial", 9, FontStyle.Regular)
        NuovoDocumento.ForeColor = StoricoDocumenti.ForeColor

        ' Lists active document types with DocumentoDaTerzi = 0, in the order of the Ordinamento
        ' column.
        g_Comando = "Select Codice, Documento, Predefinito FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 0 order by Ordinamento "
        Comandino.CommandText = g_Comando
        Comandino.Connection = ConnessioneDB

        Ricerca = Comandino.ExecuteReader

        If Ricerca IsNot Nothing AndAlso Ricerca.HasRows = True Then
            Do While Ricerca.Read()
                ' Every entry uses ApriNuovoDocumentoSelezionato_Click. The item Name is set to
                ' the document code, so the handler can tell which entry was clicked.
                Documenti = New ToolStripMenuItem(Ricerca.Item("Codice") & " - " & Ricerca.Item("Documento"), Nothing, New EventHandler(AddressOf ApriNuovoDocumentoSelezionato_Click))
                Documenti.Name = Ricerca.Item("Codice")

                ' A null Predefinito counts as 0. A value of 1 makes the entry bold with the
                ' default image, and it also underlines the parent menu and colours it MediumBlue.
                If Not IsDBNull(Ricerca.Item("Predefinito")) Then
                    Predefinito = Ricerca.Item("Predefinito")
                Else
                    Predefinito = 0
                End If
                If Predefinito = 1 Then
                    Documenti.Font = New Font("Arial", 9, FontStyle.Bold)
                    Documenti.Image = ImmaginePredefinito.Image

                    NuovoDocumento.Font = New Font("Arial", 9, FontStyle.Underline)
                    NuovoDocumento.ForeColor = Color.MediumBlue
                Else
                    Documenti.Font = New Font("Arial", 9, FontStyle.Regular)
                End If

                NuovoDocumento.DropDownItems.Add(Documenti)
            Loop
        End If

        Ricerca.Close()

        ' After the document entries come a separator, the fixed "Ordinamento" entry and, only
        ' when g_Utente is "Amministratore", the "AltriDocumenti" entry. All of them are told
        ' apart by Name.
        NuovoDocumento.DropDownItems.Add("-")

        Documenti = New ToolStripMenuItem("Modifica ordinamento", Nothing, New EventHandler(AddressOf ApriNuovoDocumentoSelezionato_Click))
        Documenti.Name = "Ordinamento"
        Documenti.Image = ImmagineOrdinamentoDocumenti.Image
        Documenti.Font = New Font("Arial", 9, FontStyle.Bold)
        NuovoDocumento.DropDownItems.Add(Documenti)

        If g_Utente = "Amministratore" Then
            Dim AltroDocumento = New ToolStripMenuItem("Configura altri documenti ...", Nothing, New EventHandler(AddressOf ApriNuovoDocumentoSelezionato_Click))
            AltroDocumento.Name = "AltriDocumenti"
            AltroDocumento.Image = Opzioni.Image
            AltroDocumento.Font = New Font("Arial", 9, FontStyle.Bold)
            NuovoDocumento.DropDownItems.Add(AltroDocumento)
        End If

        On Error GoTo 0
    End Sub

    '-----------------------------------------------------------------------
    ' Caricare i documenti da terze parti presenti nella cartella
    ' "Documenti" sotto il menù principale "Nuovo documento".
    '-----------------------------------------------------------------------
    Public Sub CaricaDocumentiIngressoInMenu()
        ' Works like CaricaDocumentiInMenu, but for types with DocumentoDaTerzi = 1, sorted by
        ' OrdinamentoIngresso and added under NuovoDocumentoFornitore.
        On Error Resume Next

        Dim Comandino = New OleDb.OleDbCommand
        Dim Ricerca As OleDbDataReader
        Dim Documenti As ToolStripMenuItem
        Dim Predefinito As Integer

        NuovoDocumentoFornitore.DropDownItems.Clear()

        NuovoDocumentoFornitore.Font = New Font("Arial", 9, FontStyle.Regular)
        NuovoDocumentoFornitore.ForeColor = StoricoDocumenti.ForeColor

        g_Comando = "Select Codice, Documento, Predefinito FROM TabellaTipiDiDocumenti INNER JOIN TabellaParametriDocumenti ON TabellaParametriDocumenti.CodiceDocumentoAssociato = TabellaTipiDiDocumenti.Codice WHERE Attivo = 1 and DocumentoDaTerzi = 1 order by OrdinamentoIngresso "
        Comandino.CommandText = g_Comando
        Comandino.Connection = ConnessioneDB

        Ricerca = Comandino.ExecuteReader

        If Ricerca IsNot Nothing AndAlso Ricerca.HasRows = True Then
            Do While Ricerca.Read()
                Documenti = New ToolStripMenuItem(Ricerca.Item("Codice") & " - " & Ricerca.Item("Documento"), Nothing, New EventHandler(AddressOf ApriNuovoDocumentoSelezionato_Click))
                Documenti.Name = Ricerca.Item("Codice")

                If Not IsDBNull(Ricerca.Item("Predefinito")) Then
                    Predefinito = Ricerca.Item("Predefinito")
                Else
                    Predefinito = 0
                End If
                If Predefinito = 1 Then
                    Documenti.Font = New Font("Arial", 9, FontStyle.Bold)
                    Documenti.Image = ImmaginePredefinito.Image

                    NuovoDocumentoFornitore.Font = New Font("Arial", 9, FontStyle.Underline)
                    NuovoDocumentoFornitore.ForeColor = Color.MediumBlue
                Else
                    Documenti.Font = New Font("Arial", 9, FontStyle.Regular)
                End If

                NuovoDocumentoFornitore.DropDownItems.Add(Documenti)
            Loop
        End If

        Ricerca.Close()

        NuovoDocumentoFornitore.DropDownItems.Add("-")
        ' The two fixed entries here use ApriNuovoDocumentoIngressoSelezionato_Click, while the
        ' document entries above use ApriNuovoDocumentoSelezionato_Click.
        Documenti = New ToolStripMenuItem("Modifica ordinamento", Nothing, New EventHandler(AddressOf ApriNuovoDocumentoIngressoSelezionato_Click))
        Documenti.Name = "Ordinamento"
        Documenti.Image = ImmagineOrdinamentoDocumenti.Image
        Documenti.Font = New Font("Arial", 9, FontStyle.Bold)
        NuovoDocumentoFornitore.DropDownItems.Add(Documenti)
        If g_Utente = "Amministratore" Then
            Dim AltroDocumento = New ToolStripMenuItem("Configura altri documenti ...", Nothing, New EventHandler(AddressOf ApriNuovoDocumentoIngressoSelezionato_Click))
            AltroDocumento.Name = "AltriDocumenti"
            AltroDocumento.Image = Opzioni.Image
            AltroDocumento.Font = New Font("Arial", 9, FontStyle.Bold)
            NuovoDocumentoFornitore.DropDownItems.Add(AltroDocumento)
        End If

        On Error GoTo 0
    End Sub

    Private Sub RiallineamentoPrezziMagazzinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RiallineamentoPrezziMagazzino.Click
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ' ShowDialog returns only when the dialog closes, so the wait cursor stays on this form
        ' for as long as the dialog is open.
        F_RiallineamentoPrezziArticoli.ShowDialog()
        F_RiallineamentoPrezziArticoli.WindowState = FormWindowState.Normal

        Me.Cursor = Cursors.Default

        F_RiallineamentoPrezziArticoli.ReimpostaATuttiGliArticoli.Focus()

        On Error GoTo 0
    End Sub

    Private Sub LabelMessaggioAllert_Click(sender As Object, e As EventArgs)
        ' Only the administrator or a user with g_PermessiMagazzino gets past this check. Everyone
        ' else leaves before the cursor changes or the dialog opens.
        If g_Utente <> "Amministratore" AndAlso Not g_PermessiMagazzino Then
            Exit Sub
        End If

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        F_RiallineamentoPrezziArticoli.ShowDialog()
        F_RiallineamentoPrezziArticoli.WindowState = FormWindowState.Normal

        Me.Cursor = Cursors.Default

        F_RiallineamentoPrezziArticoli.ReimpostaATuttiGliArticoli.Focus()

        On Error GoTo 0
    End Sub

    Private Sub ArchivioInCloudToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioInCloud.Click
        On Error Resume Next

        ' Disposing the default instance first means the ShowDialog call below creates a new
        ' F_DBinCloud, so the form always opens with fresh state.
        F_DBinCloud.Dispose()

        F_DBinCloud.ShowDialog()

        On Error GoTo 0
    End Sub

    Private Sub RinnovaCloud_Click(sender As Object, e As EventArgs)
        On Error Resume Next

        ' The test flag picks the address form: it is built from g_PartitaIvaCloud when the flag
        ' is set, and from g_CloudCode otherwise. When ChromeInstallato returns a non-empty path,
        ' that executable opens the address; otherwise the shell default is used.
        If g_DatabaseInCloudTEST Then
            If ChromeInstallato() <> "" Then
                Process.Start(ChromeInstallato(), String.Concat("https://www.sollerix.example/acquisto/index/piva/", g_PartitaIvaCloud, "/cod/SollerixCloud"))
            Else
                Process.Start(String.Concat("https://www.sollerix.example/acquisto/index/piva/", g_PartitaIvaCloud, "/cod/SollerixCloud"))
            End If
        Else
            If ChromeInstallato() <> "" Then
                ' Mid drops the first five characters of g_CloudCode. A 12-character code, for
                ' example, passes characters 6 to 12, which is 7 characters.
                Process.Start(ChromeInstallato(), String.Concat("https://www.sollerix.example/acquisto/index/attivazione/", Mid(g_CloudCode, 6, Len(g_CloudCode) - 5), "/cod/SollerixCloud"))
            Else
                Process.Start(String.Concat("https://www.sollerix.example/acquisto/index/attivazione/", Mid(g_CloudCode, 6, Len(g_CloudCode) - 5), "/cod/SollerixCloud"))
            End If
        End If

        On Error GoTo 0
    End Sub

    Private Sub BackgroundWorkerCaricaDati_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorkerCaricaDati.DoWork
        ' DoWork runs on a worker thread, so BeginInvoke hands F_CaricaDati.Show to the UI thread,
        ' which owns the forms. DoWork returns right away without waiting for the form to appear.
        Me.BeginInvoke(New MethodInvoker(Sub() F_CaricaDati.Show()))
    End Sub

    Private Sub TimerTooltipCloud_Tick(sender As Object, e As EventArgs) Handles TimerTooltipCloud.Tick
        ' The ClassTimer is created on the first tick and the timer is then stopped, so this only
        ' happens once each time the timer is started.
        Dim CreaToolTipCloud As New ClassTimer("Database ""inCloud""", "Importa i tuoi dati nel database ""inCloud""", Me, Me.Width - 150, -40L, 5000)

        TimerTooltipCloud.Stop()
        TimerTooltipCloud.Enabled = False
    End Sub

    '-------------------------------------------------------
    ' Esegui una connessione ogni ora al database cloud
    ' così attiva la licenza. Può darsi che il cliente resti
    ' collegato durante il periodo lavorativo per diverso
    ' tempo, mentre se non fosse attiva la licenza gli verrà
    ' esaurito il periodo di prova e la licenza scadrebbe.
    '-------------------------------------------------------
    Private Sub TimerConnessioneDBCloudAttiva_Tick(sender As Object, e As EventArgs) Handles TimerConnessioneDBCloudAttiva.Tick
        ' If the write raises an error, control moves to Errore. There, without an internet
        ' connection, the timer stops and End terminates the whole application after the message.
        ' With a connection, a closed ConnessioneDB is reopened so the next hourly tick can write
        ' again.
        On Error GoTo Errore

        ScriviDataEOraUltimoAccessoCloud()

        On Error GoTo 0
        Exit Sub

Errore:

        If Not EsistenzaConnessioneInternet() Then
            TimerConnessioneDBCloudAttiva.Stop()

            MsgBox("Attenzione connessione ad internet non più presente, Sollerix verrà terminato!", MsgBoxStyle.Exclamation)

            End
        Else
            If ConnessioneDB.State = ConnectionState.Closed Then
                ConnessioneDB.Open()
            End If
        End If
    End Sub

    '-----------------------------------------------------------
    ' Scrivere sulla tabella "TabellaConfigurazioni" l'ultimo
    ' accesso al database in cloud
    '-----------------------------------------------------------
    Public Sub ScriviDataEOraUltimoAccessoCloud()
        On Error Resume Next

        Dim ComandoScrittura = New OleDbCommand
        Dim EspressioneSCRU As String

        ' Only the row with Indice = 1 is updated. The date is today's date with no time part,
        ' concatenated as text, so the stored string follows the current culture's date format.
        EspressioneSCRU = "UPDATE TabellaConfigurazioni SET DataUltimoAccessoCloud = '" & DateValue(Now()) & "' WHERE Indice = 1 "
        ComandoScrittura.CommandText = EspressioneSCRU

        ComandoScrittura.Connection = ConnessioneDB
        ' Any error, including a closed connection, is ignored here. The command is then disposed.
        ComandoScrittura.ExecuteNonQuery()
        ComandoScrittura.Dispose()

        On Error GoTo 0
    End Sub

    '----------------------------------------------------------------
    ' Rimuovere il / nella stringa specificata
    '----------------------------------------------------------------
    Public Function PulisciStringaDaSlash(StringaTMP As String) As String
        ' Returns the text before the first slash. "ab/cd/e" gives "ab", a string with no slash
        ' comes back whole, and a leading slash or an empty input gives "".
        Dim Carattere As String
        Dim Elaborazione As String
        Dim Indice As Integer

        Elaborazione = ""
        For Indice = 1 To Len(StringaTMP)
            Carattere = Mid(StringaTMP, Indice, 1)

            If Carattere <> "/" Then
                Elaborazione = Elaborazione & Carattere
            Else
                Exit For
            End If
        Next

        PulisciStringaDaSlash = Elaborazione

    End Function



    Private Sub ImmagineAggiungiMagazzino_Click(sender As Object, e As EventArgs) Handles ImmagineAggiungiMagazzino.Click
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ' F_TabellaMagazzini is opened without blocking and restored if minimized. Codice gets the
        ' focus, and errors are ignored.
        F_TabellaMagazzini.Show()
        F_TabellaMagazzini.WindowState = FormWindowState.Normal

        Me.Cursor = Cursors.Default

        F_TabellaMagazzini.Codice.Focus()

        On Error GoTo 0
    End Sub
End Class
