' Sets up the warehouse form when it loads, then fills its article grid. The form title, menu
' items, search options, filter combos and warehouse lists are configured from global settings and
' from values read back under keys named after each control. Warehouse lists are rebuilt by
' CaricaMagazzini while a flag is raised, and that flag is lowered again afterwards. The grid is
' refreshed only after every filter control holds its starting value, and LoadEffettuato is set as
' the last step.
Imports System.IO

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    Private Sub F_Magazzino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        Me.Text = "Sollerix    -    Magazzino"

        ' Only the Access and local SQL Server cases append the company name, in double quotes
        ' (Chr(34)); for a remote SQL Server the title stays as set above.
        Select Case g_TipoDatabaseUtilizzato

            Case "Access"

                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)

            Case "SQLServerLocale"

                Me.Text = Me.Text & "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)

            Case "SQLServerRemoto"

        End Select

        ' The menu item stays visible only when the configured value equals one of the five listed
        ' strings; any other value, including an empty one, hides it.
        If g_PartitaIvaInseritaInConfigurazioni <> "08550340965" _
            And g_PartitaIvaInseritaInConfigurazioni <> "01999590688" _
            And g_PartitaIvaInseritaInConfigurazioni <> "02611080595" _
            And g_PartitaIvaInseritaInConfigurazioni <> "08176281213" _
            And g_PartitaIvaInseritaInConfigurazioni <> "09630511211" Then

            InCSVcompletaToolStripMenuItem.Visible = False

        End If

        ' The comparison ignores case, so the two menu items are shown only when the startup
        ' folder matches the listed path, whatever its casing.
        If LCase(Application.StartupPath) = LCase("F:\SVILUPPO\Sollerix\Progetto\bin\Debug") Then

            ControllaCoerenzeScontiToolStripMenuItem.Visible = True
            ToolStripMenuItem1.Visible = True

        End If

        Dim ToolTipReset As New ToolTip()

        ToolTipReset.SetToolTip(ResetCampiRicerca, "Reset campi di ricerca")

        If g_Utente <> "Amministratore" Then
            If g_PermessiStampaEtichette = False Then
                Etichette.Visible = False
            End If
        End If

        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        ' Each restored value passes through Converti10 before becoming a check state; if none of
        ' the three options comes back checked, the fallback below picks one, so the group never
        ' starts empty.
        SoloAttivi.Checked = Converti10(LeggiVarInteger("F_Magazzino_SoloAttivi"))
        SoloNonAttivi.Checked = Converti10(LeggiVarInteger("F_Magazzino_SoloNonAttivi"))
        Tutti.Checked = Converti10(LeggiVarInteger("F_Magazzino_Tutti"))

        If SoloAttivi.Checked = False And SoloNonAttivi.Checked = False And Tutti.Checked = False Then

            Tutti.Checked = True

        End If

        SoloArticoli.Checked = Converti10(LeggiVarInteger("F_Magazzino_SoloArticoli"))
        SoloArticoliComposti.Checked = Converti10(LeggiVarInteger("F_Magazzino_SoloArticoliComposti"))
        Tutti2.Checked = Converti10(LeggiVarInteger("F_Magazzino_Tutti2"))

        If SoloArticoli.Checked = False And SoloArticoliComposti.Checked = False And Tutti2.Checked = False Then

            Tutti2.Checked = True

        End If

        NascondiPrezziZero.Checked = Converti10(LeggiVarInteger("F_Magazzino_NascondiPrezziZero"))
        NascondiPrezziDiversiDaZero.Checked = Converti10(LeggiVarInteger("F_Magazzino_NascondiPrezziDiversiDaZero"))

        CercaIniziali.Checked = Converti10(LeggiVarInteger("F_Magazzino_CercaIniziali"))
        CercaInQualunqueParte.Checked = Converti10(LeggiVarInteger("F_Magazzino_CercaInQualunqueParte"))
        CercaEsatta.Checked = Converti10(LeggiVarInteger("F_Magazzino_CercaEsatta"))

        If CercaIniziali.Checked = False And CercaInQualunqueParte.Checked = False And CercaEsatta.Checked = False Then

            CercaIniziali.Checked = True

        End If

        NoQtaUgualeAZero.Checked = Converti10(LeggiVarInteger("F_Magazzino_NoQtaUgualeAZero"))
        NoQtaMinoreDiZero.Checked = Converti10(LeggiVarInteger("F_Magazzino_NoQtaMinoreDiZero"))
        NoQtaMaggioreDiZero.Checked = Converti10(LeggiVarInteger("F_Magazzino_NoQtaMaggioreDiZero"))

        NascondiColonneOrdinatiToolStripMenuItem.Checked = Converti10(LeggiVarInteger("F_Magazzino_NascondiColonneOrdinatiToolStripMenuItem"))

        Campo5.BackColor = g_ColoreAgente

        If g_EsistenzaAgenti = False Then

            LabelCampo5.Enabled = False
            Campo5.Enabled = False

        End If

        SoloAttivi.TabStop = False
        SoloNonAttivi.TabStop = False
        Tutti.TabStop = False
        CercaIniziali.TabStop = False
        CercaInQualunqueParte.TabStop = False
        DelimitatorePuntoeVirgola.TabStop = False
        DelimitatoreTab.TabStop = False

        ' Each configured field name loses its last character, so a name such as "Gruppo:" becomes
        ' "Gruppo". Each name must be at least one character long, because a length of -1 passed
        ' to Mid raises an error.
        ComboGruppo.Items.Add(Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1))
        ComboGruppo.Items.Add(Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1))
        ComboGruppo.Items.Add(Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1))
        ComboGruppo.Items.Add(Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1))
        ComboGruppo.Items.Add("Gruppo Provv.")

        ComboPrezzo.Text = LeggiVarString("F_Magazzino_Combo5")
        ComboGruppo.Text = LeggiVarString("F_Magazzino_Combo6")

        ' An empty restored value falls back to a default, so both combos always start with some
        ' text.
        If ComboPrezzo.Text = "" Then ComboPrezzo.Text = "Vendita 1"

        If ComboGruppo.Text = "" Then ComboGruppo.Text = Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1)

        LabelCampo1.Text = Mid(g_NomeCampo1Articolo, 1, Len(g_NomeCampo1Articolo) - 1) & " ..."
        LabelCampo2.Text = Mid(g_NomeCampo2Articolo, 1, Len(g_NomeCampo2Articolo) - 1) & " ..."
        LabelCampo3.Text = Mid(g_NomeCampo3Articolo, 1, Len(g_NomeCampo3Articolo) - 1) & " ..."
        LabelCampo4.Text = Mid(g_NomeCampo4Articolo, 1, Len(g_NomeCampo4Articolo) - 1) & " ..."

        CaricaCampo1()
        CaricaCampo2()
        CaricaCampo3()
        CaricaCampo4()
        CaricaCampo5()

        ' The flag is raised while the warehouse lists are refilled and lowered afterwards, so
        ' code that reads it can tell filling from a user's choice.
        NonFareSelectedIndexChangedMagazzini = True

        CaricaMagazzini()

        If g_EsistenzaPiuMagazzini = True Then

            Magazzino.Enabled = True
            LabelMagazzino.BackColor = Color.FromArgb(162, 162, 128)

        Else

            Magazzino.Enabled = False
            LabelMagazzino.BackColor = Color.Silver

        End If

        NonFareSelectedIndexChangedMagazzini = False

        If g_ChiamaArticoloDaBanco = True Then

            GroupBoxMagazzino.Enabled = False

        End If

        ' By this point every filter control holds its starting value, so the first grid load uses
        ' the restored settings.
        AggiornaGrigliaArticoli()

        LoadEffettuato = True

    End Sub

    ''' <summary>
    ''' Refills the two warehouse combos in parallel, so the same index gives a warehouse's code and
    ''' its description. Both combos then show the current warehouse.
    ''' </summary>
    Sub CaricaMagazzini()

        ' With this in place, any failing step is skipped and the next one runs, so the sub never
        ' raises an error to its caller.
        On Error Resume Next

        Call OpenCn(False)

        CodiceMagazzino.Text = ""
        CodiceMagazzino.Items.Clear()

        Magazzino.Text = ""
        Magazzino.Items.Clear()

        If g_EsistenzaPiuMagazzini = True Then

            ' "Tutti" goes first in both combos, which keeps codes and descriptions at matching
            ' indexes.
            CodiceMagazzino.Items.Add("Tutti")
            Magazzino.Items.Add("Tutti")

            ' Rows are read from index 1 up to 99, and reading stops at the first row whose code
            ' is empty. For example, with three warehouses, rows 1 to 3 are added and row 4 ends
            ' the loop.
            For l = 1 To 99

                If VMagazzini(l, 1) <> "" Then

                    CodiceMagazzino.Items.Add(VMagazzini(l, 1))
                    Magazzino.Items.Add(VMagazzini(l, 2))

                Else

                    Exit For

                End If

            Next

        Else

            ' With a single warehouse, each combo holds only the current warehouse and no "Tutti"
            ' entry.
            CodiceMagazzino.Items.Add(g_CodiceMagazzino)
            Magazzino.Items.Add(g_DescrizioneMagazzino)

        End If

        CodiceMagazzino.Text = g_CodiceMagazzino
        Magazzino.Text = g_DescrizioneMagazzino

        On Error GoTo 0

    End Sub
End Class
