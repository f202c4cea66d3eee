' Loads the signed-in user's permission flags from TabellaUtenti and applies them to the controls
' of the startup form, and holds handlers that open table forms, the license dialog and an
' external program. SettaPermessiUtente first fills the shared g_Permessi* flags from one database
' row, then reads those same flags back to set Enabled, and in one case Visible, on the controls,
' so the query half must finish before the UI half. Each table-menu handler shows its form under a
' wait cursor with errors suppressed. TimerWF fires once to start wfpro.exe when a shared setting
' asks for it.
Imports System.Data.OleDb
Imports System.Math
Partial Public Class F_PrimoAvvio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the open ConnessioneDB to look up the row for g_Utente. It copies each permission
    ''' column into its global flag, then turns every flag into the state of the matching menu items
    ''' and controls. Other code can read the globals later, not just this form's controls.
    ''' </summary>
    Public Sub SettaPermessiUtente()
        Dim Comm As New OleDb.OleDbCommand
        Dim MyReader As OleDb.OleDbDataReader

        ' The ? placeholder keeps the user name out of the SQL text. The value is bound by the
        ' parameter below.
        g_Comando = "Select * from TabellaUtenti where NomeUtente = ?"
        Comm.CommandText = g_Comando : Comm.Connection = ConnessioneDB
        ' OleDb binds parameters by position, not by name, so "@NomeUtente" is only a label.
        ' Adding parameters in a different order would shift which value fills the ?.
        Comm.Parameters.AddWithValue("@NomeUtente", ConvertiInStringa(g_Utente))
        MyReader = Comm.ExecuteReader
        ' Read is called once, so only the first row returned is used. When no row matches, none
        ' of the flags are touched and they keep whatever values they held before; the UI section
        ' below then works from those older values.
        If MyReader.HasRows = True Then
            MyReader.Read()
            ' Each column follows the same rule: a DB null counts as no permission, and any other
            ' value is turned into the flag by Converti10. A new permission column needs both a
            ' block here and a block in the UI section.
            If (IsDBNull(MyReader.Item("PermessiDocumenti"))) Then
                g_PermessiDocumenti = False
            Else
                g_PermessiDocumenti = Converti10(MyReader.Item("PermessiDocumenti"))
            End If
            If (IsDBNull(MyReader.Item("PermessiDocumentiRicercaAvanzata"))) Then
                g_PermessiDocumentiRicercaAvanzata = False
            Else
                g_PermessiDocumentiRicercaAvanzata = Converti10(MyReader.Item("PermessiDocumentiRicercaAvanzata"))
            End If
            If (IsDBNull(MyReader.Item("PermessiAnagrafiche"))) Then
                g_PermessiAnagrafiche = False
            Else
                g_PermessiAnagrafiche = Converti10(MyReader.Item("PermessiAnagrafiche"))
            End If
            If (IsDBNull(MyReader.Item("PermessiAnagraficheRicercaAvanzata"))) Then
                g_PermessiAnagraficheRicercaAvanzata = False
            Else
                g_PermessiAnagraficheRicercaAvanzata = Converti10(MyReader.Item("PermessiAnagraficheRicercaAvanzata"))
            End If
            If (IsDBNull(MyReader.Item("PermessiScadenzario"))) Then
                g_PermessiScadenzario = False
            Else
                g_PermessiScadenzario = Converti10(MyReader.Item("PermessiScadenzario"))
            End If
            If (IsDBNull(MyReader.Item("PermessiStatistiche"))) Then
                g_PermessiStatistiche = False
            Else
                g_PermessiStatistiche = Converti10(MyReader.Item("PermessiStatistiche"))
            End If
            If (IsDBNull(MyReader.Item("PermessiAnalisi"))) Then
                g_PermessiAnalisi = False
            Else
                g_PermessiAnalisi = Converti10(MyReader.Item("PermessiAnalisi"))
            End If
            If (IsDBNull(MyReader.Item("PermessiMagazzino"))) Then
                g_PermessiMagazzino = False
            Else
                g_PermessiMagazzino = Converti10(MyReader.Item("PermessiMagazzino"))
            End If
            If (IsDBNull(MyReader.Item("PermessiTabelle"))) Then
                g_PermessiTabelle = False
            Else
                g_PermessiTabelle = Converti10(MyReader.Item("PermessiTabelle"))
            End If
            If (IsDBNull(MyReader.Item("PermessiUtility"))) Then
                g_PermessiUtility = False
            Else
                g_PermessiUtility = Converti10(MyReader.Item("PermessiUtility"))
            End If
            If (IsDBNull(MyReader.Item("PermessiRegistroELiquidazioneIva"))) Then
                g_PermessiRegistroELiquidazioneIva = False
            Else
                g_PermessiRegistroELiquidazioneIva = Converti10(MyReader.Item("PermessiRegistroELiquidazioneIva"))
            End If
            If (IsDBNull(MyReader.Item("PermessiRiba"))) Then
                g_PermessiRiba = False
            Else
                g_PermessiRiba = Converti10(MyReader.Item("PermessiRiba"))
            End If
            If (IsDBNull(MyReader.Item("PermessiProvvigioniAgenti"))) Then
                g_PermessiProvvigioniAgenti = False
            Else
                g_PermessiProvvigioniAgenti = Converti10(MyReader.Item("PermessiProvvigioniAgenti"))
            End If
            If (IsDBNull(MyReader.Item("PermessiRaggruppamentoDocumenti"))) Then
                g_PermessiRaggruppamentoDocumenti = False
            Else
                g_PermessiRaggruppamentoDocumenti = Converti10(MyReader.Item("PermessiRaggruppamentoDocumenti"))
            End If
            If (IsDBNull(MyReader.Item("PermessiBanco"))) Then
                g_PermessiBanco = False
            Else
                g_PermessiBanco = Converti10(MyReader.Item("PermessiBanco"))
            End If
            If (IsDBNull(MyReader.Item("PermessiStampaMultiplaDocumenti"))) Then
                g_PermessiStampaMultiplaDocumenti = False
            Else
                g_PermessiStampaMultiplaDocumenti = Converti10(MyReader.Item("PermessiStampaMultiplaDocumenti"))
            End If
            If (IsDBNull(MyReader.Item("PermessiPrimaNota"))) Then
                g_PermessiPrimaNota = False
            Else
                g_PermessiPrimaNota = Converti10(MyReader.Item("PermessiPrimaNota"))
            End If
            If (IsDBNull(MyReader.Item("PermessiDiarioPresenze"))) Then
                g_PermessiDiarioPresenze = False
            Else
                g_PermessiDiarioPresenze = Converti10(MyReader.Item("PermessiDiarioPresenze"))
            End If
            If (IsDBNull(MyReader.Item("PermessiGestioneAutomezziAziendali"))) Then
                g_PermessiGestioneAutomezziAziendali = False
            Else
                g_PermessiGestioneAutomezziAziendali = Converti10(MyReader.Item("PermessiGestioneAutomezziAziendali"))
            End If
            If (IsDBNull(MyReader.Item("PermessiStampaEtichette"))) Then
                g_PermessiStampaEtichette = False
            Else
                g_PermessiStampaEtichette = Converti10(MyReader.Item("PermessiStampaEtichette"))
            End If
            If (IsDBNull(MyReader.Item("PermessiConsultazioneCommesse"))) Then
                g_PermessiConsultazioneCommesse = False
            Else
                g_PermessiConsultazioneCommesse = Converti10(MyReader.Item("PermessiConsultazioneCommesse"))
            End If
            If (IsDBNull(MyReader.Item("PermessiRitenuteDAcconto"))) Then
                g_PermessiRitenuteDAcconto = False
            Else
                g_PermessiRitenuteDAcconto = Converti10(MyReader.Item("PermessiRitenuteDAcconto"))
            End If
            If (IsDBNull(MyReader.Item("PermessiSollecitiPagamenti"))) Then
                g_PermessiSollecitiPagamenti = False
            Else
                g_PermessiSollecitiPagamenti = Converti10(MyReader.Item("PermessiSollecitiPagamenti"))
            End If
            If (IsDBNull(MyReader.Item("PermessiCalendarioAppuntamenti"))) Then
                g_PermessiCalendarioAppuntamenti = False
            Else
                g_PermessiCalendarioAppuntamenti = Converti10(MyReader.Item("PermessiCalendarioAppuntamenti"))
            End If
            If (IsDBNull(MyReader.Item("PermessiInterventi"))) Then
                g_PermessiInterventi = False
            Else
                g_PermessiInterventi = Converti10(MyReader.Item("PermessiInterventi"))
            End If
        End If
        ' All values have been copied into globals by this point, so the reader can be closed
        ' before any control is touched.
        MyReader.Close()

        ' Advanced document search needs two flags. StoricoDocumenti is enabled only when both
        ' g_PermessiDocumenti and g_PermessiDocumentiRicercaAvanzata are True, and it is disabled
        ' whenever the base permission is missing.
        If g_PermessiDocumenti = True Then
            NuovoDocumento.Enabled = True
            NuovoDocumentoFornitore.Enabled = True
            CreazioneMultiplaDocumenti.Enabled = True
            If g_PermessiDocumentiRicercaAvanzata = True Then
                StoricoDocumenti.Enabled = True
            Else
                StoricoDocumenti.Enabled = False
            End If
        Else
            NuovoDocumento.Enabled = False
            NuovoDocumentoFornitore.Enabled = False
            CreazioneMultiplaDocumenti.Enabled = False
            StoricoDocumenti.Enabled = False
        End If

        ' Same two-level rule as documents: ElencoAnagrafiche also needs the advanced-search flag,
        ' while ElencoClientiFornitori depends only on the base registry permission.
        If g_PermessiAnagrafiche = True Then
            NuovaAnagrafica.Enabled = True
            If g_PermessiAnagraficheRicercaAvanzata = True Then
                ElencoAnagrafiche.Enabled = True
            Else
                ElencoAnagrafiche.Enabled = False
            End If
            ElencoClientiFornitori.Enabled = True
        Else
            NuovaAnagrafica.Enabled = False
            ElencoAnagrafiche.Enabled = False
            ElencoClientiFornitori.Enabled = False
        End If

        ' Besides enabling the menu entries, this flag shows or hides the GroupBoxInfoScadenze
        ' panel on the form itself. A user without the permission therefore does not see the
        ' due-date summary at all.
        If g_PermessiScadenzario = True Then
            GroupBoxInfoScadenze.Visible = True
            Scadenzario.Enabled = True
            StampaSituazioneCompletaPagamentiDocumenti.Enabled = True
            EstrattoContoClientiFornitori.Enabled = True
        Else
            GroupBoxInfoScadenze.Visible = False
            Scadenzario.Enabled = False
            StampaSituazioneCompletaPagamentiDocumenti.Enabled = False
            EstrattoContoClientiFornitori.Enabled = False
        End If

        If g_PermessiStatistiche = True Then
            Statistiche.Enabled = True
        Else
            Statistiche.Enabled = False
        End If

        If g_PermessiPrimaNota = True Then
            PrimaNota.Enabled = True
        Else
            PrimaNota.Enabled = False
        End If

        If g_PermessiAnalisi = True Then
            Analisi.Enabled = True
        Else
            Analisi.Enabled = False
        End If

        ' One flag governs the whole warehouse area, including production, inventory, lots,
        ' movements and article dispatch. Every control must be listed in both branches so that it
        ' follows the flag either way.
        If g_PermessiMagazzino = True Then
            Magazzin.Enabled = True
            NuovoArticolo.Enabled = True
            Produzione.Enabled = True
            Inventario.Enabled = True
            Produzione.Enabled = True
            StampaMovimentiSeriale.Enabled = True
            MovimentiMagazzino.Enabled = True
            Inventario.Enabled = True
            RicercaLotti.Enabled = True
            SpostamentoArticoli.Enabled = True
            MovimentiMagazzino.Enabled = True
            EvasioneArticoli.Enabled = True
        Else
            Magazzin.Enabled = False
            NuovoArticolo.Enabled = False
            Produzione.Enabled = False
            Inventario.Enabled = False
            Produzione.Enabled = False
            StampaMovimentiSeriale.Enabled = False
            MovimentiMagazzino.Enabled = False
            Inventario.Enabled = False
            RicercaLotti.Enabled = False
            SpostamentoArticoli.Enabled = False
            MovimentiMagazzino.Enabled = False
            EvasioneArticoli.Enabled = False
        End If

        If g_PermessiTabelle = True Then
            Tabelle.Enabled = True
        Else
            Tabelle.Enabled = False
        End If


        If g_PermessiUtility = True Then
            Utility.Enabled = True
        Else
            Utility.Enabled = False
        End If

        ' The remaining blocks each map one flag onto one control. Controls are enabled only when
        ' the flag is exactly True, so any other value leaves the item disabled.
        If g_PermessiRegistroELiquidazioneIva = True Then
            RegistroLiquidazioneIva.Enabled = True
        Else
            RegistroLiquidazioneIva.Enabled = False
        End If
        If g_PermessiRiba = True Then
            RiBa.Enabled = True
        Else
            RiBa.Enabled = False
        End If
        If g_PermessiProvvigioniAgenti = True Then
            ProvvigioniAgenti.Enabled = True
        Else
            ProvvigioniAgenti.Enabled = False
        End If
        If g_PermessiRaggruppamentoDocumenti = True Then
            RaggruppamentoDocumenti.Enabled = True
        Else
            RaggruppamentoDocumenti.Enabled = False
        End If
        If g_PermessiBanco = True Then
            VenditaAlBanco.Enabled = True
        Else
            VenditaAlBanco.Enabled = False
        End If
        If g_PermessiStampaMultiplaDocumenti = True Then
            StampaMultiplaDocumenti.Enabled = True
        Else
            StampaMultiplaDocumenti.Enabled = False
        End If
        If g_PermessiDiarioPresenze = True Then
            DiarioPresenze.Enabled = True
        Else
            DiarioPresenze.Enabled = False
        End If
        If g_PermessiGestioneAutomezziAziendali = True Then
            GestioneAutomezziAziendali.Enabled = True
        Else
            GestioneAutomezziAziendali.Enabled = False
        End If
        If g_PermessiStampaEtichette = True Then
            StampaEtichette.Enabled = True
        Else
            StampaEtichette.Enabled = False
        End If
        If g_PermessiConsultazioneCommesse = True Then
            ConsultaCommesse.Enabled = True
        Else
            ConsultaCommesse.Enabled = False
        End If
        If g_PermessiRitenuteDAcconto = True Then
            RitenuteDAcconto.Enabled = True
        Else
            RitenuteDAcconto.Enabled = False
        End If
        If g_PermessiSollecitiPagamenti = True Then
            SollecitiPagamenti.Enabled = True
        Else
            SollecitiPagamenti.Enabled = False
        End If
        If g_PermessiCalendarioAppuntamenti = True Then
            CalendarioAppuntamenti.Enabled = True
        Else
            CalendarioAppuntamenti.Enabled = False
        End If
        If g_PermessiInterventi = True Then
            GestioneInterventi.Enabled = True
        Else
            GestioneInterventi.Enabled = False
        End If
    End Sub

    Private Sub BancheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BancheToolStripMenuItem.Click
        ' With Resume Next, an error on any line moves on to the next one. The cursor is therefore
        ' still set back to Default even if showing the form fails.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        F_TabellaBanche.Show()
        ' Show on a form that is already open and minimized only activates it. Setting Normal
        ' brings it back up so the user actually sees it.
        F_TabellaBanche.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        ' Focus is requested after the form is shown and restored, because a control on a hidden
        ' form cannot take focus.
        F_TabellaBanche.CodiceBanca.Focus()
        On Error GoTo 0
    End Sub

    Private Sub CodiciIvaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiciIvaToolStripMenuItem.Click
        ' Same pattern as the bank table: show the form, restore it from minimized, reset the
        ' cursor, and put focus on its first code field.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        F_TabellaIva.Show()
        F_TabellaIva.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_TabellaIva.Codice.Focus()
        On Error GoTo 0
    End Sub

    Private Sub PagamentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagamentiToolStripMenuItem.Click
        ' Same show, restore and focus sequence, applied to the payments table form.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        F_TabellaPagamenti.Show()
        F_TabellaPagamenti.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_TabellaPagamenti.Codice.Focus()
        On Error GoTo 0
    End Sub

    Private Sub MagazziniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagazziniToolStripMenuItem.Click
        ' Same show, restore and focus sequence, applied to the warehouses table form.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        F_TabellaMagazzini.Show()
        F_TabellaMagazzini.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
        F_TabellaMagazzini.Codice.Focus()
        On Error GoTo 0
    End Sub

    Private Sub AggiornamentoOnLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub LicenzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenzaToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        ' The license dialog is opened only when an internet connection is detected. Otherwise the
        ' user is warned and the cursor is restored before leaving, since the early exit skips the
        ' later reset.
        If EsistenzaConnessioneInternet() = False Then
            MsgBox("Connessione ad internet non presente, impossibile accedere!", MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        ' The shared flag is set before the dialog opens, so it is already in place while the
        ' modal dialog runs.
        g_ChiamoLicenzaDaPrimoAvvio = True
        ' ShowDialog cannot be called on a form that is already visible. Closing any open copy
        ' first lets the modal call go ahead.
        F_Licenza.Close()
        F_Licenza.ShowDialog()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Runs once. It starts wfpro.exe from the shared folder, but only if the file exists and the
    ''' "wf" key of section "Sollerix" in tortafen.ini reads exactly "si". A missing key gives the
    ''' default "", which skips the launch.
    ''' </summary>
    Private Sub TimerWF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWF.Tick
        On Error Resume Next
        Dim StringaRiferimentoWF As String

        StringaRiferimentoWF = LeggiSuIni(g_CartellaCondivisa & "\tortafen.ini", "Sollerix", "wf", "", False)

        ' Both conditions must hold: the executable must be present in the shared folder and the
        ' ini value must match.
        If System.IO.File.Exists(g_CartellaCondivisa & "\wfpro.exe") Then
            If StringaRiferimentoWF = "si" Then
                ' The second argument is passed to the program as its command line, here the value
                ' 1.
                Process.Start(g_CartellaCondivisa & "\wfpro.exe", 1)
            End If
        End If

        ' Stopping and disabling the timer after the first tick makes the check run only once.
        ' Because of Resume Next, this point is reached even if reading the ini or starting the
        ' process fails.
        TimerWF.Stop()
        TimerWF.Enabled = False
        On Error GoTo 0
    End Sub

End Class
