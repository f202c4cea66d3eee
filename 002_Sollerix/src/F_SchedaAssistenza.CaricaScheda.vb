' Loads one service sheet from the database into this form's controls and keeps the related parts
' of the screen in step: the grid of rows imported from the app, the button images, the title
' colours and the close action. It also deletes remote files or folders over FTP and, for a sheet
' not yet saved, moves its number past any number already used for the same code and year.
' CaricaSchedaAssistenza is the main path. It reads the row chosen by Indice.Text over the shared
' ConnessioneDB and fills the controls, raising suppression flags around a few assignments. It
' then calls the other loaders and clears Modificato last, because the assignments can fire
' handlers that set it. The shared g_Comando holds the SQL text of the most recent query built
' here.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class F_SchedaAssistenza
    Inherits System.Windows.Forms.Form

    Public Sub DeleteFileFTP(ByVal URL As String, ByVal Utente As String, ByVal Password As String)
        Dim request As System.Net.FtpWebRequest = Nothing
        Dim response As System.Net.FtpWebResponse = Nothing

        Try
            ' The URL must use the ftp scheme so that the object WebRequest.Create returns can be
            ' stored in an FtpWebRequest variable.
            request = System.Net.WebRequest.Create(URL)
            request.Credentials = New System.Net.NetworkCredential(Utente, Password)
            request.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            ' GetResponse is the call that actually sends the delete command. A malformed URL or a
            ' server refusal is caught below and ignored, so the caller gets no signal that the
            ' delete failed.
            response = request.GetResponse()
        Catch ex As UriFormatException
        Catch ex As System.Net.WebException
        Finally
            ' response is still Nothing when GetResponse threw, so Close runs only for a request
            ' that completed.
            If Not response Is Nothing Then
                response.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as DeleteFileFTP but sends RemoveDirectory. Any URI or WebException
    ''' failure is silently swallowed in the same way.
    ''' </summary>
    Public Sub DeleteCartellaFTP(ByVal URL As String, ByVal Utente As String, ByVal Password As String)
        Dim request As System.Net.FtpWebRequest = Nothing
        Dim response As System.Net.FtpWebResponse = Nothing

        Try
            request = System.Net.WebRequest.Create(URL)
            request.Credentials = New System.Net.NetworkCredential(Utente, Password)
            request.Method = System.Net.WebRequestMethods.Ftp.RemoveDirectory
            response = request.GetResponse()
        Catch ex As UriFormatException
        Catch ex As System.Net.WebException
        Finally
            If Not response Is Nothing Then
                response.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds GrigliaRigheApp from TabellaRigheSchedaAssistenzaApp for the current sheet, using a
    ''' fixed set of eight bound columns. It enables ImportaRigheDaApp only when the resulting grid
    ''' has rows.
    ''' </summary>
    Public Sub AggiornaRigheApp()

        'Rimuovo le colonne in modo da reinserirle
        'in ordine corretto altrimenti vengono inserite in fondo alle altre
        GrigliaRigheApp.DataSource = Nothing

        ' With the DataSource removed, setting ColumnCount to 0 drops every column left from the
        ' previous load, so the Insert calls below are not appended after old columns.
        GrigliaRigheApp.RowCount = 1
        GrigliaRigheApp.ColumnCount = 0
        GrigliaRigheApp.Refresh()

        ' Because generation is off, only the eight columns created below are shown, even though
        ' Select * returns the full table row; each column binds through its DataPropertyName.
        GrigliaRigheApp.AutoGenerateColumns = False

        ' The import button starts disabled and is turned on again only by the row check at the
        ' end.
        ImportaRigheDaApp.Enabled = False
        ' Val yields 0 for an empty or non-numeric Indice, which leaves the grid empty and the
        ' button disabled.
        If Val(Indice.Text) = 0 Then

        Else

            Dim Comando As String
            ' For example, Indice.Text "42" produces "... Where IndiceSchedaAssistenza = 42 ORDER
            ' BY Indice", so rows come back in insertion-key order.
            Comando = "Select * From TabellaRigheSchedaAssistenzaApp Where IndiceSchedaAssistenza = " & Val(Indice.Text) & " ORDER BY Indice "

            Try
                Dim Tabella As New DataSet
                Dim Adattatore As New OleDbDataAdapter(Comando, ConnessioneDB)

                Adattatore.Fill(Tabella, "TabellaRigheSchedaAssistenzaApp")

                ' This local column variable shadows the form's Indice text box only inside the
                ' Try block; the Val(Indice.Text) used above still reads the text box.
                Dim Indice As New DataGridViewTextBoxColumn()
                Indice.DataPropertyName = "Indice"
                Indice.HeaderText = "Indice"
                Indice.Name = "Indice"

                Dim IndiceSchedaAssistenza As New DataGridViewTextBoxColumn()
                IndiceSchedaAssistenza.DataPropertyName = "IndiceSchedaAssistenza"
                IndiceSchedaAssistenza.HeaderText = "IndiceSchedaAssistenza"
                IndiceSchedaAssistenza.Name = "IndiceSchedaAssistenza"

                Dim IndiceArticolo As New DataGridViewTextBoxColumn()
                IndiceArticolo.DataPropertyName = "IndiceArticolo"
                IndiceArticolo.HeaderText = "IndiceArticolo"
                IndiceArticolo.Name = "IndiceArticolo"

                Dim Codice As New DataGridViewTextBoxColumn()
                Codice.DataPropertyName = "Codice"
                Codice.HeaderText = "Codice"
                Codice.Name = "Codice"

                Dim Descrizione As New DataGridViewTextBoxColumn()
                Descrizione.DataPropertyName = "Descrizione"
                Descrizione.HeaderText = "Descrizione"
                Descrizione.Name = "Descrizione"

                Dim Descrizione255 As New DataGridViewTextBoxColumn()
                Descrizione255.DataPropertyName = "Descrizione255"
                Descrizione255.HeaderText = "Descrizione255"
                Descrizione255.Name = "Descrizione255"

                Dim UM As New DataGridViewTextBoxColumn()
                UM.DataPropertyName = "UM"
                UM.HeaderText = "UM"
                UM.Name = "UM"

                Dim Qta As New DataGridViewTextBoxColumn()
                Qta.DataPropertyName = "Qta"
                Qta.HeaderText = "Qta"
                Qta.Name = "Qta"
                Qta.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


                ' Inserting at explicit positions 0 to 7 fixes the column order regardless of how
                ' the grid was configured before.
                GrigliaRigheApp.Columns.Insert(0, Indice)
                GrigliaRigheApp.Columns.Insert(1, IndiceSchedaAssistenza)
                GrigliaRigheApp.Columns.Insert(2, IndiceArticolo)
                GrigliaRigheApp.Columns.Insert(3, Codice)
                GrigliaRigheApp.Columns.Insert(4, Descrizione)
                GrigliaRigheApp.Columns.Insert(5, Descrizione255)
                GrigliaRigheApp.Columns.Insert(6, UM)
                GrigliaRigheApp.Columns.Insert(7, Qta)


                ' Binding goes through the table's DefaultView, so sorting done by the grid acts
                ' on that view.
                GrigliaRigheApp.DataSource = Tabella.Tables("TabellaRigheSchedaAssistenzaApp").DefaultView

            Catch ex As Exception
                ' A failure in the query or in the binding is only reported; execution still falls
                ' through to the row check below.
                MessageBox.Show(ex.Message)
            Finally

            End Try

            GrigliaRigheApp.ClearSelection()

            If GrigliaRigheApp.RowCount > 0 Then
                ImportaRigheDaApp.Enabled = True
            Else
                ImportaRigheDaApp.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' CaricaSchedaAssistenza assigns this picker's Value, which can run this handler during a
    ''' load. That is why the load resets Modificato at its end.
    ''' </summary>
    Private Sub DataInterventoRiparazione_ValueChanged(sender As Object, e As EventArgs) Handles DataInterventoRiparazione.ValueChanged

        AggiornaSituazioneGrigliaAppuntamenti()
        Modificato = True
    End Sub

    ''' <summary>
    ''' Copies the TabellaSchedaAssistenza row whose indice equals Val(Indice.Text) into the
    ''' controls, then refreshes rows, totals and indicators. When no row matches, the field
    ''' controls keep whatever they held before.
    ''' </summary>
    Public Sub CaricaSchedaAssistenza()

        Dim ComandoDB As New OleDbCommand

        AggiornaSituazioneGrigliaAppuntamenti()

        g_Comando = " select * from TabellaSchedaAssistenza where indice = " & Val(Indice.Text) & " "
        ComandoDB.CommandText = g_Comando
        ComandoDB.Connection = ConnessioneDB
        ' The reader stays open until it is closed after the field copy, which is before the
        ' helper calls below run further queries.
        Dim RecordSetLocale As OleDbDataReader = ComandoDB.ExecuteReader()
        If RecordSetLocale.HasRows Then
            ' Only the first row is read, since the lookup is by the single indice value.
            RecordSetLocale.Read()

            ' The flag is raised only around the code and type assignments, so code that checks it
            ' can tell a load apart from a user change.
            NonFareSelectChangeTipoDocumento = True

            ' Fields read without an IsDBNull test, like these, must hold a value in the row,
            ' because converting DBNull to Text throws.
            CodiceSchedaAssistenza.Text = RecordSetLocale("CodiceSchedaAssistenza")
            TipoSchedaAssistenza.Text = RecordSetLocale("TipoSchedaAssistenza")

            NonFareSelectChangeTipoDocumento = False


            NumeroSchedaAssistenza.Text = RecordSetLocale("NumeroSchedaAssistenza")

            DataSchedaAssistenza.Text = RecordSetLocale("DataSchedaAssistenza")

            ' The stored date must be non-null and inside the picker's MinDate to MaxDate range,
            ' otherwise the assignment throws.
            DataInterventoRiparazione.Value = RecordSetLocale("DataInterventoRiparazione")

            ' For nullable columns, a DBNull value becomes an empty text box.
            If Not IsDBNull(RecordSetLocale("OraIntervento")) Then
                OraIntervento.Text = RecordSetLocale("OraIntervento")
            Else
                OraIntervento.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("DurataIntervento")) Then
                DurataIntervento.Text = RecordSetLocale("DurataIntervento")
            Else
                DurataIntervento.Text = ""
            End If

            NonEseguireSelectIndexChangedIncaricato = True
            Incaricato.Text = RecordSetLocale("Incaricato")
            NonEseguireSelectIndexChangedIncaricato = False

            StatoIntervento.Text = RecordSetLocale("StatoIntervento")


            Annotazioni.Text = RecordSetLocale("Annotazioni")

            IndiceAnagrafica.Text = RecordSetLocale("IndiceAnagrafica")
            CodiceAnagrafica.Text = RecordSetLocale("CodiceAnagrafica")
            ' An empty customer code is filled with a computed one only when the global option
            ' g_ProponiCodiceAnagraficaAutomaticamente is on.
            If CodiceAnagrafica.Text = "" Then
                If g_ProponiCodiceAnagraficaAutomaticamente Then
                    CodiceAnagrafica.Text = CalcolaCodiceAnagrafica()
                End If
            End If

            ' NonAggiornareAnagrafica is bracketed around the company-name assignment in the same
            ' way as the earlier flags.
            NonAggiornareAnagrafica = True
            RagioneSociale.Text = RecordSetLocale("RagioneSociale")
            NonAggiornareAnagrafica = False

            Indirizzo.Text = RecordSetLocale("Indirizzo")
            Cap.Text = RecordSetLocale("Cap")
            Comune.Text = RecordSetLocale("Comune")
            Provincia.Text = RecordSetLocale("Provincia")
            PartitaIva.Text = RecordSetLocale("PartitaIva")
            CodiceFiscale.Text = RecordSetLocale("CodiceFiscale")
            Stato.Text = RecordSetLocale("Stato")

            RagioneSocialeDestinazione.Text = RecordSetLocale("RagioneSocialeDestinazione")
            IndirizzoDestinazione.Text = RecordSetLocale("IndirizzoDestinazione")
            CapDestinazione.Text = RecordSetLocale("CapDestinazione")
            ComuneDestinazione.Text = RecordSetLocale("ComuneDestinazione")
            ProvinciaDestinazione.Text = RecordSetLocale("ProvinciaDestinazione")
            StatoDestinazione.Text = RecordSetLocale("StatoDestinazione")
            TelefonoDestinazione.Text = RecordSetLocale("TelefonoDestinazione")
            NoteDestinazione.Text = RecordSetLocale("NoteDestinazione")

            InterventoRiparazioneRichiesta.Text = RecordSetLocale("InterventoRiparazioneRichiesta")
            InterventoRiparazioneEffettuata.Text = RecordSetLocale("InterventoRiparazioneEffettuata")

            ' The value is capped at the progress control's Maximum. For example, a stored 150
            ' with a Maximum of 100 sets 100, a stored 40 sets 40, and a null sets 0.
            If Not IsDBNull(RecordSetLocale("ValoreAvanzamentoRiparazione")) Then
                If (RecordSetLocale("ValoreAvanzamentoRiparazione")) > AvanzamentoRiparazione.Maximum Then
                    AvanzamentoRiparazione.Value = AvanzamentoRiparazione.Maximum
                Else
                    AvanzamentoRiparazione.Value = RecordSetLocale("ValoreAvanzamentoRiparazione")
                End If
            Else
                AvanzamentoRiparazione.Value = 0
            End If


            ' A null flag leaves the box unchecked; any other value goes through Converti10.
            If Not IsDBNull(RecordSetLocale("Fatturato")) Then
                Fatturato.Checked = Converti10(RecordSetLocale("Fatturato"))
            Else
                Fatturato.Checked = False
            End If


            If Not IsDBNull(RecordSetLocale("DocumentoDiRiferimento")) Then
                DocumentoDiRiferimento.Text = RecordSetLocale("DocumentoDiRiferimento")
            Else
                DocumentoDiRiferimento.Text = ""
            End If


            If Not IsDBNull(RecordSetLocale("ZonaDestinazione")) Then
                ZonaDestinazione.Text = RecordSetLocale("ZonaDestinazione")
            Else
                ZonaDestinazione.Text = ""
            End If


            If Not IsDBNull(RecordSetLocale("DescrizioneArticolo")) Then
                DescrizioneArticolo.Text = RecordSetLocale("DescrizioneArticolo")
            Else
                DescrizioneArticolo.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("MarcaArticolo")) Then
                MarcaArticolo.Text = RecordSetLocale("MarcaArticolo")
            Else
                MarcaArticolo.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("ModelloArticolo")) Then
                ModelloArticolo.Text = RecordSetLocale("ModelloArticolo")
            Else
                ModelloArticolo.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("SerialeArticolo")) Then
                SerialeArticolo.Text = RecordSetLocale("SerialeArticolo")
            Else
                SerialeArticolo.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("AccessoriArticolo")) Then
                AccessoriArticolo.Text = RecordSetLocale("AccessoriArticolo")
            Else
                AccessoriArticolo.Text = ""
            End If


            If Not IsDBNull(RecordSetLocale("NoteArticolo")) Then
                NoteArticolo.Text = RecordSetLocale("NoteArticolo")
            Else
                NoteArticolo.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("IvaInclusa")) Then
                IvaInclusa.Checked = Converti10(RecordSetLocale("IvaInclusa"))
            Else
                IvaInclusa.Checked = False
            End If


            If Not IsDBNull(RecordSetLocale("Cognome")) Then
                Cognome.Text = RecordSetLocale("Cognome")
            Else
                Cognome.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("Nome")) Then
                Nome.Text = RecordSetLocale("Nome")
            Else
                Nome.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("Email")) Then
                Email.Text = RecordSetLocale("Email")
            Else
                Email.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("TipoAnagrafica")) Then
                ' Only these three strings are recognised. Any other non-null value leaves the
                ' three option buttons as they were, and a null value checks AziendaPrivata.
                Select Case RecordSetLocale("TipoAnagrafica")

                    Case "AziendaPrivata"
                        AziendaPrivata.Checked = True
                        UtentePrivato.Checked = False
                        PubblicaAmministrazione.Checked = False

                    Case "UtentePrivato"
                        UtentePrivato.Checked = True
                        AziendaPrivata.Checked = False
                        PubblicaAmministrazione.Checked = False

                    Case "PubblicaAmministrazione"
                        PubblicaAmministrazione.Checked = True
                        AziendaPrivata.Checked = False
                        UtentePrivato.Checked = False

                End Select
            Else
                AziendaPrivata.Checked = True
            End If


            If Not IsDBNull(RecordSetLocale("CodiceDestinazione")) Then
                CodiceDestinazione.Text = RecordSetLocale("CodiceDestinazione")
            Else
                CodiceDestinazione.Text = ""
            End If

            If Not IsDBNull(RecordSetLocale("CodiceUfficio")) Then
                CodiceUfficio.Text = RecordSetLocale("CodiceUfficio")
            Else
                CodiceUfficio.Text = ""
            End If


            If Not IsDBNull(RecordSetLocale("PEC")) Then
                PEC.Text = RecordSetLocale("PEC")
            Else
                PEC.Text = ""
            End If


            If Not IsDBNull(RecordSetLocale("Altro")) Then
                Altro.Text = RecordSetLocale("Altro")
            Else
                Altro.Text = ""
            End If

        Else
        End If
        ' The reader is closed on both branches, whether or not a row was found.
        RecordSetLocale.Close()

        CalcolaIdWeb()
        ' Keeps the progress label's text as it stands right after the load.
        StatoSchedaTMP = LabelAvanzamentoRiparazione.Text


        ' Sheet rows and customer variables are reloaded only when this load is not part of a save
        ' click.
        If Not CliccatoPulsanteSalva Then
            CaricaRighe()
            ValorizzaVariabiliAnagrafica()
        End If


        ' The app rows are refreshed only while the import button is visible.
        If ImportaRigheDaApp.Visible = True Then
            AggiornaRigheApp()
        End If

        CaricaComboRagioneSocialeDestinazione()
        AggiornaLabelAllegati()
        CalcolaTotali()


        If ProblemiDiCalcoloSuScheda() = True Then
            GroupBoxProblemiDiCalcoloSuScheda.Visible = True
        Else
            GroupBoxProblemiDiCalcoloSuScheda.Visible = False
        End If

        ' Modificato is cleared last, after every assignment and helper above has had its chance
        ' to set it.
        KeyPreview = False
        Modificato = False

    End Sub


    ''' <summary>
    ''' Applies only to a sheet not yet saved (Indice 0). If another sheet with the same code, year
    ''' and number exists, the number becomes the highest number used for that code and year plus
    ''' one. For example, typed 5 with existing 3, 5 and 7 becomes 8, not the gap at 4.
    ''' </summary>
    Public Sub ControllaSeEsisteNumeroSchedaAssistenza()

        Dim ComandoDB As New OleDbCommand
        If Val(Indice.Text) <> 0 Then
        Else


            ' DataSchedaAssistenza.Text must parse as a date, because DateValue throws on text it
            ' cannot read.
            g_Comando = "Select Indice FROM TabellaSchedaAssistenza " &
                "WHERE TabellaSchedaAssistenza.CodiceSchedaAssistenza = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "' " &
                "and year(DataSchedaAssistenza) = " & Year(DateValue(DataSchedaAssistenza.Text)) & " " &
                "and TabellaSchedaAssistenza.NumeroSchedaAssistenza = " & Val(NumeroSchedaAssistenza.Text) & ""
            ComandoDB.CommandText = g_Comando
            ComandoDB.Connection = ConnessioneDB
            Dim RecordSetLocale As OleDbDataReader = ComandoDB.ExecuteReader()

            ' The first query only tests whether any row exists, so its reader is closed on both
            ' branches before the command object is reused.
            If Not RecordSetLocale.HasRows Then
                RecordSetLocale.Close()
            Else
                RecordSetLocale.Close()
                ' Sorting descending puts the highest number for this code and year in the first
                ' row, which is the only row read.
                g_Comando = "Select NumeroSchedaAssistenza FROM TabellaSchedaAssistenza " &
                    "WHERE TabellaSchedaAssistenza.CodiceSchedaAssistenza = '" & ConvertiInStringa(CodiceSchedaAssistenza.Text) & "' " &
                    "and year(DataSchedaAssistenza) = " & Year(DateValue(DataSchedaAssistenza.Text)) & " " &
                    "order by NumeroSchedaAssistenza desc "
                ComandoDB.CommandText = g_Comando
                ComandoDB.Connection = ConnessioneDB
                Dim RecordsetLocale1 As OleDbDataReader = ComandoDB.ExecuteReader()
                If RecordsetLocale1.HasRows Then
                    RecordsetLocale1.Read()
                    If RecordsetLocale1("NumeroSchedaAssistenza") >= Val(NumeroSchedaAssistenza.Text) Then
                        MsgBox("Attenzione, numero esistente. Verrà automaticamente inserito il primo numero disponibile!", MsgBoxStyle.Information)
                        ' Val converts the stored number before adding 1, and the sum is written
                        ' back to the text box as text.
                        NumeroSchedaAssistenza.Text = Val(RecordsetLocale1("NumeroSchedaAssistenza")) + 1
                    End If
                End If
                RecordsetLocale1.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each EnabledChanged handler in this class swaps in the "1" image with black text when the
    ''' button is enabled, and the "0" image with white text when it is disabled.
    ''' </summary>
    Private Sub Allegati_EnabledChanged(sender As Object, e As EventArgs) Handles Allegati.EnabledChanged
        If Allegati.Enabled Then
            Allegati.Image = ImmagineAllegati1.Image
            Allegati.ForeColor = Color.Black
        Else
            Allegati.Image = ImmagineAllegati0.Image
            Allegati.ForeColor = Color.White
        End If
    End Sub


    Private Sub CancellaSchedaAssistenza_EnabledChanged(sender As Object, e As EventArgs) Handles CancellaSchedaAssistenza.EnabledChanged
        If CancellaSchedaAssistenza.Enabled Then
            CancellaSchedaAssistenza.Image = ImmagineCancella1.Image
            CancellaSchedaAssistenza.ForeColor = Color.Black
        Else
            CancellaSchedaAssistenza.Image = ImmagineCancella0.Image
            CancellaSchedaAssistenza.ForeColor = Color.White
        End If
    End Sub

    Private Sub Stampa_EnabledChanged(sender As Object, e As EventArgs) Handles Stampa.EnabledChanged
        If Stampa.Enabled Then
            Stampa.Image = ImmagineStampa1.Image
            Stampa.ForeColor = Color.Black
        Else
            Stampa.Image = ImmagineStampa0.Image
            Stampa.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' AggiornaRigheApp toggles Enabled on this button, so this handler runs as part of that
    ''' refresh.
    ''' </summary>
    Private Sub ImportaRigheDaApp_EnabledChanged(sender As Object, e As EventArgs) Handles ImportaRigheDaApp.EnabledChanged
        If ImportaRigheDaApp.Enabled Then
            ImportaRigheDaApp.Image = ImmagineImportaRigheDaApp1.Image
            ImportaRigheDaApp.ForeColor = Color.Black
        Else
            ImportaRigheDaApp.Image = ImmagineImportaRigheDaApp0.Image
            ImportaRigheDaApp.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Every change to the title text re-runs the colouring, so CodiceSchedaAssistenza needs to be
    ''' set before the title changes for the colour to match.
    ''' </summary>
    Private Sub LabelMenuTitolo_TextChanged(sender As Object, e As EventArgs) Handles LabelMenuTitolo.TextChanged
        ColoraLabelTitolo()
    End Sub


    Sub ColoraLabelTitolo()
        ' Only the exact code "INT" gets g_ColoreInterventi for both the title and the panel;
        ' every other code gets light grey text on a dark grey panel.
        If CodiceSchedaAssistenza.Text = "INT" Then
            LabelMenuTitolo.ForeColor = g_ColoreInterventi
            Panel1.BackColor = g_ColoreInterventi
        Else
            LabelMenuTitolo.ForeColor = Color.FromArgb(240, 240, 240)
            Panel1.BackColor = Color.DarkGray
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' The dialog is shown modally from the worker's DoWork, so the worker stays busy until the
        ' dialog is closed.
        F_ComunicazioneDataBaseWeb.ShowDialog()
    End Sub


    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click

        ' With unsaved changes, the form closes only when VerificaModificato returns True; a False
        ' result cancels the close.
        If Modificato Then
            If Not VerificaModificato() Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub
End Class
