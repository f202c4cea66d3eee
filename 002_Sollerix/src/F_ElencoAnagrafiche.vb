' Shows the list of anagrafiche in the Griglia grid and keeps the user's view of it across
' sessions. On Load it sets the title from the database type, restores the filter, search-mode and
' column-visibility choices from stored variables, fills the agents list and then fills the grid.
' On Shown it applies a saved size, or maximizes, from a shared ini file. On each activation it
' refreshes the grid only when the global refresh flag is set, then restores a saved scroll
' position and selected row. On closing it writes the size and one search option back and clears
' those global row positions.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Designer components are released only on explicit disposal; the Finally makes the base Form
    ''' disposal run even if releasing them throws.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    ' The filter query that AggiornaGriglia builds and the print and export pieces reuse.
    Private Query As String

    Friend WithEvents ZonaDestinazione As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Held True only while Load assigns Tipologia.Text, so anything that checks it during that
    ''' assignment sees True.
    ''' </summary>
    Private NonEseguireAggiorna As Boolean

    Private Sub F_ElencoAnagrafiche_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Settings come from ResizeForm.ini in the shared folder, under a section named after the
        ' form, and with no file the designer size is kept. "Full" = "No" applies the stored size
        ' and centers the form, "Si" maximizes it, and any other value leaves the form unchanged.
        If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
                ' Centering uses integer division: a 1040-pixel working height and a 600-pixel
                ' form give Top = 520 - 300 = 220.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2

            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
                Me.WindowState = FormWindowState.Maximized

            End If
        End If
    End Sub


    ''' <summary>
    ''' Closing goes through FormClosing, which saves the window settings.
    ''' </summary>
    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click

        Me.Close()

    End Sub

    Private Sub F_ElencoAnagrafiche_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Errors from here on are skipped, so a saved row index beyond the grid's current rows
        ' silently leaves that step undone.
        On Error Resume Next

        ' The global flag requests one refresh and is cleared right after it, so later activations
        ' do not reload the grid again.
        If g_AggiornaF_ElencoAnagraficheInActivated = True Then
            AggiornaGriglia()
            g_AggiornaF_ElencoAnagraficheInActivated = False
        End If

        ' Zero means no saved value, so scrolling to row 0 or selecting row 0 is never restored
        ' here; each value is cleared after use so it applies once.
        If g_PrimaRigaVisualizzata <> 0 Then
            Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
            g_PrimaRigaVisualizzata = 0
        End If

        If g_RigaSelezionataElencoAnagrafiche <> 0 Then
            Griglia.Focus()
            Griglia.Rows(g_RigaSelezionataElencoAnagrafiche).Selected = True
            ' Indice mirrors the first cell of the restored row, as it is formatted on screen.
            Indice.Text = Griglia.Rows(g_RigaSelezionataElencoAnagrafiche).Cells(0).FormattedValue
            Griglia.Focus()
        End If

        On Error GoTo 0

    End Sub

    Private Sub F_ElencoAnagrafiche_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Errors are ignored so a failure while closing the preview form or saving settings does
        ' not block the close.
        On Error Resume Next

        F_AnteprimaDiStampa.Close()

        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)

        ' Boolean.GetHashCode gives 1 for True and 0 for False; Load reads this integer back
        ' through Converti10.
        ScriviVarInteger("F_ElencoAnagrafiche_CercaAncheInDestinazione", CercaAncheInDestinazione.Checked.GetHashCode)

        ' Clearing both globals means a later instance of this form starts with no scroll position
        ' or selection to restore.
        g_RigaSelezionataElencoAnagrafiche = 0
        g_PrimaRigaVisualizzata = 0

        On Error GoTo 0

    End Sub

    Private Sub F_ElencoAnagrafiche_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Immissione Icona al Form
        If g_IconaFormImposta = True Then
            Me.Icon = g_IconaForm
        End If

        'Titolo del Form
        Me.Text = "Sollerix    -    Elenco Anagrafiche"
        ' The SQLServer case appends nothing, so only Access and local SQL Server show a company
        ' name; Access uses the file name of g_DBNome without its extension.
        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text = Me.Text + "    -    Azienda: " & Chr(34) & Path.GetFileNameWithoutExtension(g_DBNome) & Chr(34)
            Case "SQLServerLocale"
                Me.Text = Me.Text + "    -    Azienda: " & Chr(34) & g_NomeDatabaseSQLLocale & Chr(34)
            Case "SQLServer"

        End Select

        Griglia.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black

        '-------------------------------------------------------------------------
        'Pulsante x Reset dei campi di ricerca
        Dim toolTip1 As New ToolTip()
        toolTip1.SetToolTip(Me.ResetCampiRicerca, "Reset campi di ricerca")
        'Fine
        '-------------------------------------------------------------------------

        If g_Utente <> "Amministratore" Then
            ' The labels button is hidden only for non-administrators who lack label-printing
            ' permission.
            If g_PermessiStampaEtichette = False Then
                Me.Etichette.Visible = False
            End If
        End If

        ' Each option is stored as an integer and turned into a Boolean by Converti10.
        Me.CercaAncheInDestinazione.Checked = Converti10(LeggiVarInteger("F_ElencoAnagrafiche_CercaAncheInDestinazione"))

        Me.SoloAttivi.Checked = Converti10(LeggiVarInteger("F_ElencoAnagrafiche_SoloAttivi"))
        Me.SoloNonAttivi.Checked = Converti10(LeggiVarInteger("F_ElencoAnagrafiche_SoloNonAttivi"))
        Me.Tutti.Checked = Converti10(LeggiVarInteger("F_ElencoAnagrafiche_Tutti"))

        ' If no stored value checks any of the three state filters, Tutti becomes the default so
        ' at least one is checked.
        If Me.SoloAttivi.Checked = False And Me.SoloNonAttivi.Checked = False And Me.Tutti.Checked = False Then
            Me.Tutti.Checked = True
        End If

        Me.CercaIniziali.Checked = Converti10(LeggiVarInteger("F_ElencoAnagrafiche_CercaIniziali"))
        Me.CercaInQualunqueParte.Checked = Converti10(LeggiVarInteger("F_ElencoAnagrafiche_CercaInQualunqueParte"))

        ' The same fallback applies to the search mode, defaulting to matching the initials.
        If Me.CercaIniziali.Checked = False And Me.CercaInQualunqueParte.Checked = False Then
            Me.CercaIniziali.Checked = True
        End If

        ' The option buttons are taken out of the Tab order.
        Me.SoloAttivi.TabStop = False
        Me.SoloNonAttivi.TabStop = False
        Me.Tutti.TabStop = False

        Me.CercaIniziali.TabStop = False
        Me.CercaInQualunqueParte.TabStop = False

        Me.DelimitatorePuntoeVirgola.TabStop = False
        Me.DelimitatoreTab.TabStop = False

        NonEseguireAggiorna = True

        Me.Tipologia.Text = LeggiVarString("F_ElencoAnagrafiche_Tipologia")
        ' An empty stored type falls back to Tutti.
        If Me.Tipologia.Text = "" Then
            Me.Tipologia.Text = "Tutti"
        End If

        NonEseguireAggiorna = False

        ' Stored integers are assigned straight to CheckState: 0 is unchecked, 1 checked and 2
        ' indeterminate.
        Me.VisualizzaNome.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaNome")

        Me.VisualizzaCognome.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCognome")

        Me.VisualizzaIndirizzo.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaIndirizzo")
        Me.VisualizzaCap.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCap")

        Me.VisualizzaProvincia.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaProvincia")
        Me.VisualizzaComune.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaComune")
        Me.VisualizzaStato.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaStato")

        Me.VisualizzaPIva.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaPIva")
        Me.VisualizzaCodiceFiscale.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCodiceFiscale")

        Me.VisualizzaCodiceIdentificativoFE.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCodiceIdentificativoFE")
        Me.VisualizzaPEC.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaPEC")
        'Fine.

        Me.VisualizzaRecapiti.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaRecapiti")
        Me.VisualizzaEmail.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaEmail")
        Me.VisualizzaWeb.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaWeb")

        Me.VisualizzaCampo1.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo1")
        Me.VisualizzaCampo2.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo2")
        Me.VisualizzaCampo3.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo3")
        Me.VisualizzaCampo4.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo4")
        Me.VisualizzaCampo5.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo5")
        Me.VisualizzaCampo6.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo6")
        Me.VisualizzaCampo7.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo7")
        Me.VisualizzaCampo8.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo8")
        Me.VisualizzaCampo9.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaCampo9")

        Me.VisualizzaAgente.CheckState = LeggiVarInteger("F_ElencoAnagrafiche_VisualizzaAgente")

        ' Each label drops the last character of the configured field name and appends " ...", so
        ' "Note:" becomes "Note ..."; an empty name gives Mid a length of -1, which raises an
        ' exception.
        Me.LabelCampo1.Text = Mid(g_NomeCampo1Anagrafica, 1, Len(g_NomeCampo1Anagrafica) - 1) + " ..."
        Me.LabelCampo2.Text = Mid(g_NomeCampo2Anagrafica, 1, Len(g_NomeCampo2Anagrafica) - 1) + " ..."
        Me.LabelCampo3.Text = Mid(g_NomeCampo3Anagrafica, 1, Len(g_NomeCampo3Anagrafica) - 1) + " ..."
        Me.LabelCampo4.Text = Mid(g_NomeCampo4Anagrafica, 1, Len(g_NomeCampo4Anagrafica) - 1) + " ..."
        Me.LabelCampo5.Text = Mid(g_NomeCampo5Anagrafica, 1, Len(g_NomeCampo5Anagrafica) - 1) + " ..."
        Me.LabelCampo6.Text = Mid(g_NomeCampo6Anagrafica, 1, Len(g_NomeCampo6Anagrafica) - 1) + " ..."
        Me.LabelCampo7.Text = Mid(g_NomeCampo7Anagrafica, 1, Len(g_NomeCampo7Anagrafica) - 1) + " ..."
        Me.LabelCampo8.Text = Mid(g_NomeCampo8Anagrafica, 1, Len(g_NomeCampo8Anagrafica) - 1) + " ..."
        Me.LabelCampo9.Text = Mid(g_NomeCampo9Anagrafica, 1, Len(g_NomeCampo9Anagrafica) - 1) + " ..."


        CaricaAgenti()

        ' The grid is filled here once on Load; activation refreshes it again only when the global
        ' flag asks for it.
        AggiornaGriglia()

    End Sub

End Class
