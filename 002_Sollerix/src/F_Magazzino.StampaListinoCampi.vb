' Builds the price-list print and handles the filter fields and menu commands of the warehouse
' form. PreparaStampaListino empties TabellaStampa and copies each unflagged grid row into it over
' ConnessioneDBLSollerix, advancing ProgressBarMenu as it goes. TimerStampa_Tick then shows the
' preview, closes that same connection and resets the bar, so the connection is expected to be
' open from preparation until that tick. Every filter text box has an overlaid label used as a
' placeholder, and four handlers per field keep the label shown only while the field is empty and
' unfocused. PosizionaCombo keeps two combo boxes lined up with grid columns whenever a column
' width changes.
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    Public Sub PreparaStampaListino()

        ' One command object is reused for the DELETE and for every INSERT, and its text,
        ' connection and parameters are set again before each use.
        Dim Comando As New OleDbCommand
        Dim ComandoAggiuntivo As New OleDbCommand
        Dim Contatore As Integer

        ' The bar advances once per grid row, whether or not the row is inserted, so it reaches
        ' Maximum exactly when the loop ends; with an empty grid Maximum is 0 and the loop is
        ' skipped.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0

        ' The print table is emptied on every run, so it only ever holds the rows of the last
        ' print. ConnessioneDBLSollerix must already be open before this is called.
        g_Comando = "DELETE from TabellaStampa "
        Comando.CommandText = g_Comando
        Comando.Connection = ConnessioneDBLSollerix
        Comando.ExecuteNonQuery()
        Comando.Dispose()

        If Griglia.Rows.Count > 0 Then
            For Contatore = 0 To Griglia.RowCount - 1
                ' Val reads a blank or non-numeric cell as 0, so such rows are printed too. Only
                ' rows whose column 15 is not 0 are skipped. Mono formats an empty (Null) check box
                ' as DBNull, which Val refuses: such rows are printed too.
                If IsDBNull(Griglia.Rows(Contatore).Cells(15).FormattedValue) OrElse Val(Griglia.Rows(Contatore).Cells(15).FormattedValue) = 0 Then
                    ' The six placeholders are positional: OleDb binds parameters in the order
                    ' they are added, not by name, so the AddWithValue calls below must stay in
                    ' the same order as this column list.
                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4,  Descrizione5, Descrizione6) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?)"
                    Comando.CommandText = g_Comando
                    Comando.Connection = ConnessioneDBLSollerix
                    ' Needed because the command is reused for every row; without the clear, the
                    ' previous row's six parameters would stay in front and be bound to the
                    ' placeholders again.
                    Comando.Parameters.Clear()
                    ' Grid cells 1 to 5 fill Descrizione1 to Descrizione5 and cell 9 fills
                    ' Descrizione6. The displayed (formatted) text is stored, so a value prints as
                    ' it appears on screen, and Convert.ToString turns Nothing or DBNull into an
                    ' empty string.
                    Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(Contatore).Cells(1).FormattedValue))
                    Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(Contatore).Cells(2).FormattedValue))
                    Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(Contatore).Cells(3).FormattedValue))
                    Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(Contatore).Cells(4).FormattedValue))
                    Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(Contatore).Cells(5).FormattedValue))
                    Comando.Parameters.AddWithValue("?", Convert.ToString(Griglia.Rows(Contatore).Cells(9).FormattedValue))
                    Comando.ExecuteNonQuery()
                    Comando.Dispose()

                End If

                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' Lets the bar repaint during a long list. Other events on the form do not run
                ' between inserts.
                ProgressBarMenu.Refresh()

            Next
        End If

    End Sub
    ''' <summary>
    ''' Flips the check mark by hand and then saves its state as an integer: GetHashCode on the
    ''' CheckState enum yields its underlying value, 1 for Checked and 0 for Unchecked. The article
    ''' grid is rebuilt afterwards with AggiornaGrigliaArticoli.
    ''' </summary>
    Private Sub NascondiColonneOrdinatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NascondiColonneOrdinatiToolStripMenuItem.Click
        If NascondiColonneOrdinatiToolStripMenuItem.Checked Then
            NascondiColonneOrdinatiToolStripMenuItem.Checked = False
        Else
            NascondiColonneOrdinatiToolStripMenuItem.Checked = True
        End If

        ScriviVarInteger("F_Magazzino_NascondiColonneOrdinatiToolStripMenuItem", NascondiColonneOrdinatiToolStripMenuItem.CheckState.GetHashCode)

        AggiornaGrigliaArticoli()
    End Sub
    Private Sub NuovoArticolo_Click(sender As Object, e As EventArgs) Handles NuovoArticolo.Click
        ' Resume Next lets every later step run even if one fails. With an empty grid, for
        ' example, CurrentRow is Nothing and reading its Index raises an error.
        ' g_RigaSelezionataMagazzino then keeps its previous value, but the article card still
        ' opens.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ' The scroll position and selected row are saved in globals before the card opens, along
        ' with the flag set below.
        g_PrimaRigaVisualizzata = Griglia.FirstDisplayedScrollingRowIndex
        g_RigaSelezionataMagazzino = Griglia.CurrentRow.Index

        g_AggiornaF_MagazzinoInActivated = True

        ' Closing a shown default-instance form disposes it, so the Show below creates a new
        ' F_SchedaArticolo. A card that is already open is replaced by a fresh one instead of
        ' being brought to the front.
        If F_SchedaArticolo.Visible Then
            F_SchedaArticolo.Close()
        End If

        F_SchedaArticolo.Show()
        F_SchedaArticolo.WindowState = FormWindowState.Normal
        F_SchedaArticolo.Codice.Focus()

        Me.Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Clicking the overlaid placeholder label hides it and moves focus to the field underneath.
    ''' The same four handlers are repeated below for every filter field.
    ''' </summary>
    Private Sub LabelCampo1_Click(sender As Object, e As EventArgs) Handles LabelCampo1.Click
        LabelCampo1.Visible = False
        Campo1.Focus()

    End Sub
    ''' <summary>
    ''' Selecting the existing text on entry lets a new value be typed straight over the old one.
    ''' </summary>
    Private Sub Campo1_GotFocus(sender As Object, e As EventArgs) Handles Campo1.GotFocus
        LabelCampo1.Visible = False
        If Campo1.Text <> "" Then
            Campo1.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' The placeholder comes back only when the field is left empty.
    ''' </summary>
    Private Sub Campo1_LostFocus(sender As Object, e As EventArgs) Handles Campo1.LostFocus
        If Campo1.Text = "" Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The Focused test keeps the label hidden while the user deletes text inside the field. When
    ''' code clears a field that does not have focus, the label is shown again.
    ''' </summary>
    Private Sub Campo1_TextChanged(sender As Object, e As EventArgs) Handles Campo1.TextChanged
        If Campo1.Text = "" And Not Campo1.Focused Then
            LabelCampo1.Visible = True
        Else
            LabelCampo1.Visible = False
        End If
    End Sub

    Private Sub LabelCampo2_Click(sender As Object, e As EventArgs) Handles LabelCampo2.Click
        LabelCampo2.Visible = False
        Campo2.Focus()

    End Sub
    Private Sub Campo2_GotFocus(sender As Object, e As EventArgs) Handles Campo2.GotFocus
        LabelCampo2.Visible = False
        If Campo2.Text <> "" Then
            Campo2.SelectAll()
        End If
    End Sub
    Private Sub Campo2_LostFocus(sender As Object, e As EventArgs) Handles Campo2.LostFocus
        If Campo2.Text = "" Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub
    Private Sub Campo2_TextChanged(sender As Object, e As EventArgs) Handles Campo2.TextChanged
        If Campo2.Text = "" And Not Campo2.Focused Then
            LabelCampo2.Visible = True
        Else
            LabelCampo2.Visible = False
        End If
    End Sub

    Private Sub LabelCampo3_Click(sender As Object, e As EventArgs) Handles LabelCampo3.Click
        LabelCampo3.Visible = False
        Campo3.Focus()

    End Sub
    Private Sub Campo3_GotFocus(sender As Object, e As EventArgs) Handles Campo3.GotFocus
        LabelCampo3.Visible = False
        If Campo3.Text <> "" Then
            Campo3.SelectAll()
        End If
    End Sub
    Private Sub Campo3_LostFocus(sender As Object, e As EventArgs) Handles Campo3.LostFocus
        If Campo3.Text = "" Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub
    Private Sub Campo3_TextChanged(sender As Object, e As EventArgs) Handles Campo3.TextChanged
        If Campo3.Text = "" And Not Campo3.Focused Then
            LabelCampo3.Visible = True
        Else
            LabelCampo3.Visible = False
        End If
    End Sub

    Private Sub LabelCampo4_Click(sender As Object, e As EventArgs) Handles LabelCampo4.Click
        LabelCampo4.Visible = False
        Campo4.Focus()

    End Sub
    Private Sub Campo4_GotFocus(sender As Object, e As EventArgs) Handles Campo4.GotFocus
        LabelCampo4.Visible = False
        If Campo4.Text <> "" Then
            Campo4.SelectAll()
        End If
    End Sub
    Private Sub Campo4_LostFocus(sender As Object, e As EventArgs) Handles Campo4.LostFocus
        If Campo4.Text = "" Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub
    Private Sub Campo4_TextChanged(sender As Object, e As EventArgs) Handles Campo4.TextChanged
        If Campo4.Text = "" And Not Campo4.Focused Then
            LabelCampo4.Visible = True
        Else
            LabelCampo4.Visible = False
        End If
    End Sub

    Private Sub LabelCampo5_Click(sender As Object, e As EventArgs) Handles LabelCampo5.Click
        LabelCampo5.Visible = False
        Campo5.Focus()

    End Sub
    Private Sub Campo5_GotFocus(sender As Object, e As EventArgs) Handles Campo5.GotFocus
        LabelCampo5.Visible = False
        If Campo5.Text <> "" Then
            Campo5.SelectAll()
        End If
    End Sub
    Private Sub Campo5_LostFocus(sender As Object, e As EventArgs) Handles Campo5.LostFocus
        If Campo5.Text = "" Then
            LabelCampo5.Visible = True
        Else
            LabelCampo5.Visible = False
        End If
    End Sub
    Private Sub Campo5_TextChanged(sender As Object, e As EventArgs) Handles Campo5.TextChanged
        If Campo5.Text = "" And Not Campo5.Focused Then
            LabelCampo5.Visible = True
        Else
            LabelCampo5.Visible = False
        End If
    End Sub

    Private Sub LabelCodice_Click(sender As Object, e As EventArgs) Handles LabelCodice.Click
        LabelCodice.Visible = False
        Codice.Focus()

    End Sub
    Private Sub Codice_GotFocus(sender As Object, e As EventArgs) Handles Codice.GotFocus
        LabelCodice.Visible = False
        If Codice.Text <> "" Then
            Codice.SelectAll()
        End If
    End Sub
    Private Sub Codice_LostFocus(sender As Object, e As EventArgs) Handles Codice.LostFocus
        If Codice.Text = "" Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub
    Private Sub Codice_TextChanged(sender As Object, e As EventArgs) Handles Codice.TextChanged
        If Codice.Text = "" And Not Codice.Focused Then
            LabelCodice.Visible = True
        Else
            LabelCodice.Visible = False
        End If
    End Sub

    Private Sub LabelCodiceAggiuntivo_Click(sender As Object, e As EventArgs) Handles LabelCodiceAggiuntivo.Click
        LabelCodiceAggiuntivo.Visible = False
        CodiceAggiuntivo.Focus()

    End Sub
    Private Sub CodiceAggiuntivo_GotFocus(sender As Object, e As EventArgs) Handles CodiceAggiuntivo.GotFocus
        LabelCodiceAggiuntivo.Visible = False
        If CodiceAggiuntivo.Text <> "" Then
            CodiceAggiuntivo.SelectAll()
        End If
    End Sub
    Private Sub CodiceAggiuntivo_LostFocus(sender As Object, e As EventArgs) Handles CodiceAggiuntivo.LostFocus
        If CodiceAggiuntivo.Text = "" Then
            LabelCodiceAggiuntivo.Visible = True
        Else
            LabelCodiceAggiuntivo.Visible = False
        End If
    End Sub
    Private Sub CodiceAggiuntivo_TextChanged(sender As Object, e As EventArgs) Handles CodiceAggiuntivo.TextChanged
        If CodiceAggiuntivo.Text = "" And Not CodiceAggiuntivo.Focused Then
            LabelCodiceAggiuntivo.Visible = True
        Else
            LabelCodiceAggiuntivo.Visible = False
        End If
    End Sub

    Private Sub LabelDescrizione_Click(sender As Object, e As EventArgs) Handles LabelDescrizione.Click
        LabelDescrizione.Visible = False
        Descrizione.Focus()

    End Sub
    Private Sub Descrizione_GotFocus(sender As Object, e As EventArgs) Handles Descrizione.GotFocus
        LabelDescrizione.Visible = False
        If Descrizione.Text <> "" Then
            Descrizione.SelectAll()
        End If
    End Sub
    Private Sub Descrizione_LostFocus(sender As Object, e As EventArgs) Handles Descrizione.LostFocus
        If Descrizione.Text = "" Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub
    Private Sub Descrizione_TextChanged(sender As Object, e As EventArgs) Handles Descrizione.TextChanged
        If Descrizione.Text = "" And Not Descrizione.Focused Then
            LabelDescrizione.Visible = True
        Else
            LabelDescrizione.Visible = False
        End If
    End Sub

    Private Sub LabelPrezzoDa_Click(sender As Object, e As EventArgs) Handles LabelPrezzoDa.Click
        LabelPrezzoDa.Visible = False
        PrezzoDa.Focus()

    End Sub
    Private Sub PrezzoDa_GotFocus(sender As Object, e As EventArgs) Handles PrezzoDa.GotFocus
        LabelPrezzoDa.Visible = False
        If PrezzoDa.Text <> "" Then
            PrezzoDa.SelectAll()
        End If
    End Sub
    Private Sub PrezzoDa_LostFocus(sender As Object, e As EventArgs) Handles PrezzoDa.LostFocus
        If PrezzoDa.Text = "" Then
            LabelPrezzoDa.Visible = True
        Else
            LabelPrezzoDa.Visible = False
            ' When a non-empty price field loses focus, its text is rewritten as a number with
            ' g_DecimaliPrezzo decimals. If ConvertiInNumero returns 12.5 and g_DecimaliPrezzo is
            ' 2, the field shows 12.50, with separators and grouping taken from regional settings.
            ' Setting Text raises TextChanged, which keeps the label hidden because the text is
            ' not empty.
            PrezzoDa.Text = FormatNumber(ConvertiInNumero(PrezzoDa.Text), g_DecimaliPrezzo)
        End If
    End Sub
    Private Sub PrezzoDa_TextChanged(sender As Object, e As EventArgs) Handles PrezzoDa.TextChanged
        If PrezzoDa.Text = "" And Not PrezzoDa.Focused Then
            LabelPrezzoDa.Visible = True
        Else
            LabelPrezzoDa.Visible = False
        End If
    End Sub

    Private Sub LabelPrezzoA_Click(sender As Object, e As EventArgs) Handles LabelPrezzoA.Click
        LabelPrezzoA.Visible = False
        PrezzoA.Focus()

    End Sub
    Private Sub PrezzoA_GotFocus(sender As Object, e As EventArgs) Handles PrezzoA.GotFocus
        LabelPrezzoA.Visible = False
        If PrezzoA.Text <> "" Then
            PrezzoA.SelectAll()
        End If
    End Sub
    Private Sub PrezzoA_LostFocus(sender As Object, e As EventArgs) Handles PrezzoA.LostFocus
        If PrezzoA.Text = "" Then
            LabelPrezzoA.Visible = True
        Else
            LabelPrezzoA.Visible = False
            ' Same rewrite as for PrezzoDa, so both ends of the price range are displayed with the
            ' same number of decimals.
            PrezzoA.Text = FormatNumber(ConvertiInNumero(PrezzoA.Text), g_DecimaliPrezzo)
        End If
    End Sub
    Private Sub PrezzoA_TextChanged(sender As Object, e As EventArgs) Handles PrezzoA.TextChanged
        If PrezzoA.Text = "" And Not PrezzoA.Focused Then
            LabelPrezzoA.Visible = True
        Else
            LabelPrezzoA.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the print preview and ends the print run by closing the connection that the
    ''' preparation needed and resetting the bar. Stopping the timer inside its own tick makes it
    ''' fire only once each time it is started.
    ''' </summary>
    Private Sub TimerStampa_Tick(sender As Object, e As EventArgs) Handles TimerStampa.Tick
        F_AnteprimaDiStampa.Show()
        Me.Cursor = Cursors.Default
        ConnessioneDBLSollerix.Close()
        ProgressBarMenu.Value = 0
        TimerStampa.Stop()
        TimerStampa.Enabled = False
    End Sub

    Private Sub F_Magazzino_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Public Sub PosizionaCombo()

        ' With fewer than 14 columns the combos are left where they are; this also ensures that
        ' Columns(1) to Columns(5) exist before they are read.
        If Griglia.ColumnCount < 14 Then
            Exit Sub
        End If

        ' Column 0 is not counted, so x is the sum of the widths of columns 1 to 3 plus 5. With
        ' widths 100, 200 and 80 the price combo goes to x = 385. The group combo also adds the
        ' widths of columns 4 and 5, and both combos sit at y = 13.
        ComboPrezzo.Location = New Point(Griglia.Columns(1).Width + Griglia.Columns(2).Width + Griglia.Columns(3).Width + 5, 13)
        ComboGruppo.Location = New Point(Griglia.Columns(1).Width + Griglia.Columns(2).Width + Griglia.Columns(3).Width + Griglia.Columns(4).Width + Griglia.Columns(5).Width + 5, 13)


    End Sub

    ''' <summary>
    ''' Recomputes both combo positions each time any column width changes, whether the user or code
    ''' resizes it.
    ''' </summary>
    Private Sub Griglia_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles Griglia.ColumnWidthChanged
        PosizionaCombo()
    End Sub

    Private Sub InserisciInTuttiIMagazziniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InserisciInTuttiIMagazziniToolStripMenuItem.Click
        InserisciArticoliVisualizzatiInTuttiIMagazzini()
    End Sub

    Private Sub Etichette_Click(sender As Object, e As EventArgs) Handles Etichette.Click
        ' The caller's name is stored globally before the dialog opens. Disposing the default
        ' instance first makes ShowDialog build a new F_StampaEtichetteNEW, and the call blocks
        ' until that dialog is closed.
        g_ChiChiamaStampaEtichetteNEW = Me.Name
        F_StampaEtichetteNEW.Dispose()
        F_StampaEtichetteNEW.ShowDialog()
    End Sub
End Class
