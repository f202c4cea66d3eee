' Event handlers and helpers for the VAT register form, which filter, reload and lay out the
' register for a chosen year and period. Changing the year, month, quarter or period mode
' (monthly, quarterly, annual) calls Carica, which rebuilds the grid and totals. The
' NonEffettuareCarica flag stops those handlers from reloading while Load sets up the controls,
' and Load then runs Carica once itself. Period mode and sort order are saved on closing and read
' back on loading, and window size comes from a shared ini file when the form is shown.
Imports System.Math

Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a filter fragment that starts with "and", for appending to an existing WHERE clause
    ''' on DataLiquidazioneIva. The year test is always present, so annual mode filters by year
    ''' only. If Anno holds non-numeric text, Val gives 0 and the filter asks for year 0. Example:
    ''' quarterly with "3° Trimestre" adds months 7 to 9 inclusive.
    ''' </summary>
    Function QueryGenerale() As String

        Dim ft As String = "and Year(DataLiquidazioneIva) = " & Val(Anno.Text) & " "

        If Mensile.Checked = True Then
            ' The month name in Mese is turned into its number, so "Marzo" would give month = 3 if
            ' the conversion maps it that way.
            ft &= " and month(DataLiquidazioneIva) = " & ConvertiMeseInNumero(Mese.Text) & " "
        End If

        If Trimestrale.Checked = True Then
            If Trimestre.Text = "1° Trimestre" Then ft &= " and month(DataLiquidazioneIva) >= 1 and month(DataLiquidazioneIva) <= 3 "
            If Trimestre.Text = "2° Trimestre" Then ft &= " and month(DataLiquidazioneIva) >= 4 and month(DataLiquidazioneIva) <= 6 "
            If Trimestre.Text = "3° Trimestre" Then ft &= " and month(DataLiquidazioneIva) >= 7 and month(DataLiquidazioneIva) <= 9 "
            If Trimestre.Text = "4° Trimestre" Then ft &= " and month(DataLiquidazioneIva) >= 10 and month(DataLiquidazioneIva) <= 12 "
        End If

        Return ft
    End Function

    Private Sub F_RegistroIva_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' If the ini file is missing, the form keeps its designer size and position.
        If System.IO.File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") = True Then

            If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then

                Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
                Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)

                ' Centers the form with integer division. Example: a working area 1920 wide and a
                ' form 1000 wide give Left = 960 - 500 = 460.
                Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - (Me.Height \ 2)
                Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - (Me.Width \ 2)

            ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then

                WindowState = FormWindowState.Maximized

            End If

        End If

    End Sub

    Private Sub F_RegistroIva_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Another form sets this global after a document is edited. The reload runs before the
        ' flag is cleared, so the next activation does not reload again.
        If g_AggiornaRegistroIvaPerModificaDocumento = True Then Carica() : g_AggiornaRegistroIvaPerModificaDocumento = False
        Griglia.Focus()

    End Sub

    Private Sub F_RegistroIva_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors while closing the print preview form are ignored, and normal error handling is
        ' restored straight after.
        On Error Resume Next
        F_AnteprimaDiStampa.Close()
        On Error GoTo 0

        ' Each option's checked state is stored as an integer, and Load reads it back through
        ' Converti10.
        ScriviVarInteger("F_RegistroIva_Mensile", ConvertiTrueFalse(Mensile.Checked))
        ScriviVarInteger("F_RegistroIva_Annuale", ConvertiTrueFalse(Annuale.Checked))
        ScriviVarInteger("F_RegistroIva_Trimestrale", ConvertiTrueFalse(Trimestrale.Checked))

        ScriviVarInteger("F_RegistroIva_OrdinamentoCrescente", ConvertiTrueFalse(OrdinamentoCrescente.Checked))
        ScriviVarInteger("F_RegistroIva_OrdinamentoDecrescente", ConvertiTrueFalse(OrdinamentoDecrescente.Checked))

        SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    End Sub

    Private Sub F_RegistroIva_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If g_IconaFormImposta = True Then Me.Icon = g_IconaForm
        Me.Text = "Sollerix    -    Registro e Liquidazione Iva"

        Select Case g_TipoDatabaseUtilizzato
            Case "Access"
                Me.Text &= "    -    Azienda: """ & System.IO.Path.GetFileNameWithoutExtension(g_DBNome) & """"
            Case "SQLServerLocale"
                Me.Text &= "    -    Azienda: """ & g_NomeDatabaseSQLLocale & """"
            Case ""
                'Non fa nulla
        End Select

        'Imposta le griglie
        Griglia.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        Griglia.DefaultCellStyle.ForeColor = Color.Black
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Griglia.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        GrigliaRiepilogo.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Regular)
        GrigliaRiepilogo.DefaultCellStyle.ForeColor = Color.Black
        GrigliaRiepilogo.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Italic)
        GrigliaRiepilogo.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black

        ' Setting Checked and Text below raises the change handlers, which call Carica. This flag
        ' makes Carica return at once until setup is finished.
        NonEffettuareCarica = True

        ' Starting at -1 puts next year first. With current year Y, the list is Y+1, Y, Y-1, down
        ' to Y-5, which is seven entries.
        Dim AnnoSottrai As Integer = -1
        Do
            Anno.Items.Add(Year(Now) - AnnoSottrai)
            AnnoSottrai += 1
        Loop While AnnoSottrai <= 5

        Anno.Text = Year(Date.Now)


        Mensile.Checked = Converti10(LeggiVarInteger("F_RegistroIva_Mensile"))
        Annuale.Checked = Converti10(LeggiVarInteger("F_RegistroIva_Annuale"))
        Trimestrale.Checked = Converti10(LeggiVarInteger("F_RegistroIva_Trimestrale"))

        ' With no saved period mode, for example on first use, quarterly becomes the default.
        If Mensile.Checked = False And Annuale.Checked = False And Trimestrale.Checked = False Then
            Trimestrale.Checked = True
        End If

        OrdinamentoCrescente.Checked = Converti10(LeggiVarInteger("F_RegistroIva_OrdinamentoCrescente"))
        OrdinamentoDecrescente.Checked = Converti10(LeggiVarInteger("F_RegistroIva_OrdinamentoDecrescente"))

        ' Ascending is the default sort when neither order was saved as checked.
        If OrdinamentoCrescente.Checked = False And OrdinamentoDecrescente.Checked = False Then
            OrdinamentoCrescente.Checked = True
        End If

        If Mensile.Checked = True Then
            ' In monthly mode the current month is selected, and the quarter combo still gets a
            ' valid value even though it is not used.
            Mese.Text = ConvertiMeseInStringa(Val(Date.Now.Month))
            Trimestre.Text = "1° Trimestre"
        End If

        If Trimestrale.Checked = True Then

            ' Maps the current month to its quarter. Example: month 8 meets only the 7-to-9 test,
            ' so "3° Trimestre" is selected.
            If Val(Date.Now.Month) >= 1 And Val(Date.Now.Month) <= 3 Then Trimestre.Text = "1° Trimestre"
            If Val(Date.Now.Month) >= 4 And Val(Date.Now.Month) <= 6 Then Trimestre.Text = "2° Trimestre"
            If Val(Date.Now.Month) >= 7 And Val(Date.Now.Month) <= 9 Then Trimestre.Text = "3° Trimestre"
            If Val(Date.Now.Month) >= 10 And Val(Date.Now.Month) <= 12 Then Trimestre.Text = "4° Trimestre"

            Mese.Text = "Gennaio"

        End If

        Call CaricaRiepilogoIva()

        ' The period option buttons are taken out of the tab order.
        Mensile.TabStop = False
        Annuale.TabStop = False
        Trimestrale.TabStop = False

        ' Clears the guard before the single load that follows.
        NonEffettuareCarica = False

        Carica()


        MsgBox("Attenzione, il registro iva non tiene conto di eventuali documenti creati con tipologia: TD16, TD17, TD18, TD19, TD22, TD23", vbInformation)
    End Sub

    Private Sub Chiudi_Click(sender As System.Object, e As System.EventArgs) Handles Chiudi.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Both groups are first made visible and enabled, then each mode hides or disables what it
    ''' does not use. Annual mode leaves both groups visible but disabled. Switching into monthly or
    ''' quarterly also resets the selection to the current month or quarter.
    ''' </summary>
    Sub AbilitaDisabilitaComboSelezione()

        GroupBoxTrimestre.Visible = True : GroupBoxMese.Visible = True
        GroupBoxTrimestre.Enabled = True : GroupBoxMese.Enabled = True


        If Mensile.Checked = True Then
            GroupBoxTrimestre.Visible = False : GroupBoxMese.Visible = True
            Mese.Text = ConvertiMeseInStringa(Val(Date.Now.Month))
        End If

        If Trimestrale.Checked = True Then
            GroupBoxTrimestre.Visible = True : GroupBoxMese.Visible = False

            If Val(Date.Now.Month) >= 1 And Val(Date.Now.Month) <= 3 Then Trimestre.Text = "1° Trimestre"

            If Val(Date.Now.Month) >= 4 And Val(Date.Now.Month) <= 6 Then Trimestre.Text = "2° Trimestre"

            If Val(Date.Now.Month) >= 7 And Val(Date.Now.Month) <= 9 Then Trimestre.Text = "3° Trimestre"

            If Val(Date.Now.Month) >= 10 And Val(Date.Now.Month) <= 12 Then Trimestre.Text = "4° Trimestre"
        End If

        If Annuale.Checked = True Then
            GroupBoxTrimestre.Enabled = False
            GroupBoxMese.Enabled = False
        End If
    End Sub

    Private Sub Mensile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Mensile.CheckedChanged

        ' The combos are updated before reloading, so QueryGenerale reads the new month or
        ' quarter.
        Call AbilitaDisabilitaComboSelezione()
        Carica()

    End Sub

    Private Sub Trimestrale_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Trimestrale.CheckedChanged

        Call AbilitaDisabilitaComboSelezione()
        Carica()

    End Sub

    Private Sub Annuale_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Annuale.CheckedChanged

        Call AbilitaDisabilitaComboSelezione()
        Carica()

    End Sub


    Sub PulisciCampi()
        ' "..." placeholders for the computed amounts, and zero amounts in comma-decimal euro
        ' format for the editable balances.
        IvaADebito.Text = "..." : IvaACredito.Text = "..."
        IvaDaVersareACredito.Text = "..." : IvaDaVersareADebito.Text = "..."
        SaldoPrecedenteADebito.Text = "0,00 €" : SaldoPrecedenteACredito.Text = "0,00 €"
        AccontoGiaVersato.Text = "0,00 €"
    End Sub

    Sub Carica()

        ' Returns while the form is still being set up in Load.
        If NonEffettuareCarica = True Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Call DimensionaGriglia()
        ' The grid stays hidden while rows are added and is shown again once all categories are
        ' loaded.
        Griglia.Visible = False

        Me.EsistenzaCorrispettivi = False

        Me.Refresh()
        ' Globals and running totals are zeroed so that the figures read after Calcola come only
        ' from this load.
        g_IvaVendite = 0 : g_IvaVenditeRegistrate = 0 : g_IvaVenditePagate = 0
        g_IvaAcquisti = 0 : g_IvaAcquistiRegistrate = 0 : g_IvaAcquistiPagate = 0

        TotaleADebitoTMP = 0 : TotaleACreditoTMP = 0 : TotaleAcquistiTMP = 0
        TotaleVenditeTMP = 0 : TotaleCorrispettiviTMP = 0

        ' Sales, then receipts, then purchases, each loaded as immediate, deferred and registered,
        ' then paid.
        InserisciVendite("Immediata")
        InserisciVendite("DifferiteRegistrate")
        InserisciVenditePagate()

        InserisciCorrispettivi("Immediata")
        InserisciCorrispettivi("DifferiteRegistrate")
        InserisciCorrispettiviPagati()

        InserisciAcquisti("Immediata")
        InserisciAcquisti("DifferiteRegistrate")
        InserisciAcquistiPagati()


        Griglia.Visible = True

        ' Prior balance and advance payment fields are blanked and locked in annual mode. Other
        ' modes reload the summary that fills them.
        If Annuale.Checked = True Then

            AccontoGiaVersato.Enabled = False
            SaldoPrecedenteADebito.Enabled = False
            SaldoPrecedenteACredito.Enabled = False

            AccontoGiaVersato.Text = ""
            SaldoPrecedenteADebito.Text = ""
            SaldoPrecedenteACredito.Text = ""

        Else
            AccontoGiaVersato.Enabled = True
            SaldoPrecedenteADebito.Enabled = True
            SaldoPrecedenteACredito.Enabled = True

            CaricaRiepilogoIva()
        End If

        Calcola()

        ' The zeroed globals now receive the debit and credit totals left in the running totals
        ' after Calcola.
        g_IvaVendite = TotaleADebitoTMP
        g_IvaAcquisti = TotaleACreditoTMP

        ' The calculation box grows to 121 to show a carry-forward control when either one is
        ' visible, otherwise it shrinks to 54.
        If RiportaCreditoInPeriodoSuccessivo.Visible = True Or RiportaDebitoInPeriodoSuccessivo.Visible = True Then
            GroupBoxCalcoli.Height = 121
        Else
            GroupBoxCalcoli.Height = 54
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Mese_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Mese.SelectedIndexChanged
        ' Each selection change reloads the register for the new period and gives focus back to
        ' the grid.
        Carica()
        Griglia.Focus()
    End Sub

    Private Sub Trimestre_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Trimestre.SelectedIndexChanged
        Carica()
        Griglia.Focus()
    End Sub


    Private Sub Anno_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Anno.SelectedIndexChanged
        Carica()
        Griglia.Focus()
    End Sub

End Class
