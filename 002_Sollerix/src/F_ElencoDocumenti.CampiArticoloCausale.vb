' Event handlers for the document list form: the filter boxes Al, CodiceArticolo,
' DescrizioneArticolo, Causale and Altro each have a Label that sits over the box as a
' placeholder, shown only while the box is empty and unfocused. Changing a filter, by key release,
' combo selection, calendar pick or registry search, calls AggiornaGriglia to reload Griglia. Two
' menu handlers write Griglia's rows to a text file the user picks. Both exports share
' ProgressBarMenu, SaveFileDialog1, the g_Attivato check and the same error-flag pattern.
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Security.Cryptography
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_ElencoDocumenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the calendar with the current date preloaded through the shared g_DataSelezionata. On
    ''' Error Resume Next lets any failure fall through to the refresh and focus steps.
    ''' </summary>
    Private Sub LabelAlDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelAlDocumento.Click

        ' F_ElencoDocumenti
        On Error Resume Next

        g_DataSelezionata = Al.Text

        ' F_Calendario is expected to leave the picked date in g_DataSelezionata. An empty value
        ' there keeps Al unchanged, but the grid is still refreshed afterwards.
        F_Calendario.ShowDialog()

        If g_DataSelezionata <> "" Then

            Al.Text = g_DataSelezionata

        End If

        AggiornaGriglia()

        ' Focusing Al raises Al_GotFocus, which hides the placeholder label again.
        Al.Focus()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Selecting the existing text lets the next keystroke replace the whole date.
    ''' </summary>
    Private Sub Al_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.GotFocus

        ' F_ElencoDocumenti
        LabelAlDocumento.Visible = False

        If Al.Text <> "" Then

            Al.SelectAll()

        End If

    End Sub

    Private Sub Al_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.LostFocus

        ' F_ElencoDocumenti

        If Al.Text = "" Then

            LabelAlDocumento.Visible = True

        Else

            LabelAlDocumento.Visible = False

        End If

        ' ConvertiInData normalises what was typed. If IsDateCris then rejects the result, the box
        ' is cleared, so Al holds either a valid date or nothing.
        Al.Text = ConvertiInData(Al.Text)

        If IsDateCris(Al.Text) = False Then Al.Text = ""

    End Sub

    ''' <summary>
    ''' The same placeholder rule as the focus handlers: the label shows only for empty text while
    ''' the box is unfocused. This covers text set from code, such as the reset button clearing the
    ''' box.
    ''' </summary>
    Private Sub Al_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Al.TextChanged

        ' F_ElencoDocumenti
        If Al.Text = "" And Al.Focused = False Then

            LabelAlDocumento.Visible = True

        Else

            LabelAlDocumento.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Hides the placeholder and passes focus to the real text box underneath it.
    ''' </summary>
    Private Sub LabelCodiceArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCodiceArticolo.Click

        ' F_ElencoDocumenti
        LabelCodiceArticolo.Visible = False
        CodiceArticolo.Focus()

    End Sub

    Private Sub CodiceArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceArticolo.GotFocus

        ' F_ElencoDocumenti
        LabelCodiceArticolo.Visible = False

        If CodiceArticolo.Text <> "" Then

            CodiceArticolo.SelectAll()

        End If

    End Sub

    ''' <summary>
    ''' Reloads the grid on every key release, so the filter follows the typing one character at a
    ''' time.
    ''' </summary>
    Private Sub CodiceArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodiceArticolo.KeyUp

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    Private Sub CodiceArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceArticolo.LostFocus

        ' F_ElencoDocumenti
        If CodiceArticolo.Text = "" Then

            LabelCodiceArticolo.Visible = True

        Else

            LabelCodiceArticolo.Visible = False

        End If

    End Sub

    Private Sub CodiceArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceArticolo.TextChanged

        ' F_ElencoDocumenti
        If CodiceArticolo.Text = "" And CodiceArticolo.Focused = False Then

            LabelCodiceArticolo.Visible = True

        Else

            LabelCodiceArticolo.Visible = False

        End If

    End Sub

    Private Sub LabelDescrizioneArticolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelDescrizioneArticolo.Click

        ' F_ElencoDocumenti
        LabelDescrizioneArticolo.Visible = False
        DescrizioneArticolo.Focus()

    End Sub

    Private Sub DescrizioneArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.GotFocus

        ' F_ElencoDocumenti
        LabelDescrizioneArticolo.Visible = False

        If DescrizioneArticolo.Text <> "" Then

            DescrizioneArticolo.SelectAll()

        End If

    End Sub

    Private Sub DescrizioneArticolo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescrizioneArticolo.KeyUp

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    Private Sub DescrizioneArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.LostFocus

        ' F_ElencoDocumenti
        If DescrizioneArticolo.Text = "" Then

            LabelDescrizioneArticolo.Visible = True

        Else

            LabelDescrizioneArticolo.Visible = False

        End If

    End Sub

    Private Sub DescrizioneArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneArticolo.TextChanged

        ' F_ElencoDocumenti
        If DescrizioneArticolo.Text = "" And DescrizioneArticolo.Focused = False Then

            LabelDescrizioneArticolo.Visible = True

        Else

            LabelDescrizioneArticolo.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Keeps the hidden code combo at the same index as the visible one. This relies on both lists
    ''' holding items in the same order.
    ''' </summary>
    Private Sub Pagamento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.SelectedIndexChanged

        ' F_ElencoDocumenti
        CodicePagamento.SelectedIndex = Pagamento.SelectedIndex
        AggiornaGriglia()

    End Sub

    Private Sub ComboRiferimentoDocumento_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboRiferimentoDocumento.SelectedIndexChanged

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Clearing both article boxes raises their TextChanged handlers, which bring the placeholders
    ''' back while the boxes are unfocused. Then one refresh applies the empty filter.
    ''' </summary>
    Private Sub ResetCorpoDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetCorpoDocumento.Click

        ' F_ElencoDocumenti
        CodiceArticolo.Text = ""
        DescrizioneArticolo.Text = ""
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Follows the same placeholder pattern as the article boxes. Causale refreshes the grid both
    ''' on key release and on list selection.
    ''' </summary>
    Private Sub LabelCausale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelCausale.Click

        ' F_ElencoDocumenti
        LabelCausale.Visible = False
        Causale.Focus()

    End Sub

    Private Sub Causale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Causale.GotFocus

        ' F_ElencoDocumenti
        LabelCausale.Visible = False

        If Causale.Text <> "" Then

            Causale.SelectAll()

        End If

    End Sub

    Private Sub Causale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Causale.LostFocus

        ' F_ElencoDocumenti
        If Causale.Text = "" Then

            LabelCausale.Visible = True

        Else

            LabelCausale.Visible = False

        End If

    End Sub

    Private Sub Causale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Causale.TextChanged

        ' F_ElencoDocumenti
        If Causale.Text = "" And Causale.Focused = False Then

            LabelCausale.Visible = True

        Else

            LabelCausale.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' A list pick raises SelectedIndexChanged, and typing raises KeyUp, so both routes end in
    ''' AggiornaGriglia.
    ''' </summary>
    Private Sub Causale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Causale.KeyUp

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    Private Sub Causale_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Causale.SelectedIndexChanged

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Altro uses the same placeholder and refresh wiring as Causale.
    ''' </summary>
    Private Sub LabelAltro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelAltro.Click

        ' F_ElencoDocumenti
        LabelAltro.Visible = False
        Altro.Focus()

    End Sub

    Private Sub Altro_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.GotFocus

        ' F_ElencoDocumenti
        LabelAltro.Visible = False

        If Altro.Text <> "" Then

            Altro.SelectAll()

        End If

    End Sub

    Private Sub Altro_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.LostFocus

        ' F_ElencoDocumenti
        If Altro.Text = "" Then

            LabelAltro.Visible = True

        Else

            LabelAltro.Visible = False

        End If

    End Sub

    Private Sub Altro_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.TextChanged

        ' F_ElencoDocumenti
        If Altro.Text = "" And Altro.Focused = False Then

            LabelAltro.Visible = True

        Else

            LabelAltro.Visible = False

        End If

    End Sub

    Private Sub Altro_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Altro.KeyUp

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    Private Sub Altro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Altro.SelectedIndexChanged

        ' F_ElencoDocumenti
        AggiornaGriglia()

    End Sub

    ''' <summary>
    ''' Exports the visible grid to a tab-separated text file. Hidden columns and image cells are
    ''' skipped, and check boxes are written as 1 or 0.
    ''' </summary>
    Private Sub ElencoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ElencoToolStripMenuItem.Click

        ' F_ElencoDocumenti
        On Error GoTo CathError

        ' j walks the rows and k walks the columns. cadef first holds the chosen file path and is
        ' then reused for each cell's text.
        Dim j As Integer, k As Integer
        Dim cadef As String, linee As String, Intestazione As String
        ' Errori starts False and is set only by the error handler. It stops the error message
        ' from showing twice and suppresses the final success message.
        Dim Errori As Boolean

        linee = ""
        Intestazione = ""

        ' Without activation the export stops before any file is touched. Instead the F_Licenza
        ' dialog is closed and shown again as modal.
        If g_Attivato = False Then

            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub

        End If

        If Griglia.RowCount = 0 Then

            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub

        End If

        ' Despite its name, Intestazione holds the field separator, here a tab.
        Intestazione = vbTab

        ' The bar advances by one per grid row, so its maximum equals RowCount.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        'Apri la finestra di dialogo per permettere all'utente di selezionare un file
        Me.SaveFileDialog1.Filter = "File di Testo|*.txt"
        Me.SaveFileDialog1.FileName = ""
        Me.SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        Me.SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        'Salva il percorso del file selezionato
        If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            cadef = Me.SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' File.CreateText overwrites any existing file at the path. The path is no longer needed
        ' once the writer is open, so cadef can be reused below.
        Dim sw As StreamWriter = File.CreateText(cadef)

        For j = 0 To Griglia.RowCount - 1

            linee = ""
            cadef = ""

            For k = 0 To Griglia.ColumnCount - 1

                ' Only visible columns are exported, and cells whose formatted type is Image are
                ' skipped. The output columns therefore match what the user sees, minus pictures.
                If Griglia.Columns(k).Visible = True And Griglia.Rows(j).Cells(k).FormattedValueType.Name <> "Image" Then

                    If Griglia.Rows(j).Cells(k).FormattedValueType.Name = "Boolean" Then

                        ' Check box cells become 1 or 0. Any formatted value other than "True"
                        ' writes 0.
                        If Griglia.Rows(j).Cells(k).FormattedValue = "True" Then

                            cadef = "1"

                        Else

                            cadef = "0"

                        End If

                    Else

                        cadef = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(j).Cells(k).FormattedValue))

                    End If

                    ' The separator goes only between fields, never before the first one or after
                    ' the last. For visible cells "A", a ticked box and "B", the line is
                    ' "A<tab>1<tab>B".
                    If linee = "" Then

                        linee = cadef

                    Else

                        linee = linee & Intestazione & cadef

                    End If

                End If

            Next k

            sw.WriteLine(linee)

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ' DoEvents lets the progress bar repaint during a long export. It also lets other UI
            ' events run in the middle of the loop.
            System.Windows.Forms.Application.DoEvents()

        Next j

        sw.Close()

        If g_DisabilitaLogOperazioni = False Then
            ' The log entry is written unless logging has been disabled globally.
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportato elenco documenti", False)
        End If

        Me.Cursor = Cursors.Default

        If Errori = False Then

            MsgBox("Esportazione completata!", MsgBoxStyle.Information)

        End If

        ' The timer starts only after a completed run; the early exits above return before it.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0

        Exit Sub

CathError:

        ' Error 57 is reported as a file in use and ends the export. The cursor is restored first,
        ' because the normal exit path is skipped.
        If Err.Number = 57 Then

            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub

        Else

            ' Any other error shows the "completed with errors" message once, while the export is
            ' still running. Errori is set, and Resume Next continues with the statement after the
            ' one that failed, so one bad cell does not stop the export.
            If Errori = False Then

                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)

            End If

            Errori = True
            Resume Next

        End If


    End Sub

    Private Sub DatiAccompagnatoriToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatiAccompagnatoriToolStripMenuItem.Click

        ' F_ElencoDocumenti
        On Error GoTo CathError

        Dim k As Integer
        Dim cadef As String, linee As String, Intestazione As String
        Dim Errori As Boolean

        linee = ""
        Intestazione = ""

        If g_Attivato = False Then

            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", MsgBoxStyle.Exclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub

        End If

        If Griglia.RowCount = 0 Then

            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub

        End If

        ' This export uses a semicolon as separator and writes a fixed set of grid columns by
        ' index, not the visible ones.
        Intestazione = ";"

        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        'Apri la finestra di dialogo per permettere all'utente di selezionare un file
        Me.SaveFileDialog1.Filter = "File di Testo|*.txt"
        Me.SaveFileDialog1.FileName = ""
        Me.SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        Me.SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        'Salva il percorso del file selezionato
        If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            cadef = Me.SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim sw As StreamWriter = File.CreateText(cadef)

        For k = 0 To Griglia.RowCount - 1

            linee = ""

            ' The header row is written just before the first data row. The RowCount check above
            ' guarantees that at least one row exists. Each header name and each data field is
            ' followed by the separator, so every line ends with a semicolon.
            If k = 0 Then

                linee = "RagioneSociale" & Intestazione

                linee = linee & "Indirizzo" & Intestazione
                linee = linee & "Cap" & Intestazione
                linee = linee & "Comune" & Intestazione
                linee = linee & "Provincia" & Intestazione
                linee = linee & "TipoPagamento" & Intestazione
                linee = linee & "NumDoc" & Intestazione
                linee = linee & "NumDocTEXT" & Intestazione
                linee = linee & "Colli" & Intestazione
                linee = linee & "Peso" & Intestazione
                linee = linee & "Totale" & Intestazione
                linee = linee & "Telefono" & Intestazione
                linee = linee & "Email" & Intestazione
                linee = linee & "Cellulare" & Intestazione

                sw.WriteLine(linee)

            End If


            ' Rows whose cell 15 is empty are left out of the file. The progress bar still
            ' advances for them.
            If Griglia.Rows(k).Cells(15).FormattedValue <> "" Then


                ' The fields follow the header order: cells 15, 16, 17, 18, 19 and 21, then cell 3
                ' for NumDoc.
                linee = PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(15).FormattedValue)) & Intestazione

                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(16).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(17).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(18).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(19).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(21).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(3).FormattedValue)) & Intestazione
                ' NumDocTEXT joins cells 2, 3 and 4 after trimming each one. For example, "A",
                ' "12" and "/B" give "A12/B", which is then cleaned once as a whole.
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(2).FormattedValue) & Trim(Griglia.Rows(k).Cells(3).FormattedValue) & Trim(Griglia.Rows(k).Cells(4).FormattedValue)) & Intestazione
                ' Cells 23, 22, 13 and 24 fill Colli, Peso, Totale and Telefono, in that order.
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(23).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(22).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(13).FormattedValue)) & Intestazione
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(24).FormattedValue)) & Intestazione


                ' The Email column comes from cell 26 when cell 25 evaluates to 1. Otherwise it
                ' comes from cell 28, including when cell 25 is empty, since Val then returns 0.
                If Val(Griglia.Rows(k).Cells(25).FormattedValue) = 1 Then

                    linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(26).FormattedValue)) & Intestazione

                Else

                    linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(28).FormattedValue)) & Intestazione

                End If

                ' Cell 29 fills the final Cellulare column.
                linee = linee & PulisciStringaPerEsportazioniInTXT(Trim(Griglia.Rows(k).Cells(29).FormattedValue)) & Intestazione

                sw.WriteLine(linee)


            End If

            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            System.Windows.Forms.Application.DoEvents()

        Next k

        sw.Close()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportato elenco dati accompagnatori documenti", False)
        End If

        Me.Cursor = Cursors.Default

        If Errori = False Then

            MsgBox("Esportazione completata!", MsgBoxStyle.Information)

        End If

        ' As in the tab export, the timer starts only on the normal path. The error handling below
        ' follows the same rules.
        TimerProgressBarEsportazione.Start()

        On Error GoTo 0

        Exit Sub

CathError:

        If Err.Number = 57 Then

            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
            Exit Sub

        Else

            If Errori = False Then

                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)

            End If

            Errori = True
            Resume Next

        End If


    End Sub

    ''' <summary>
    ''' Copies the code at the matching index from CodiceVettore. When nothing is selected the index
    ''' is -1 and the lookup fails; On Error Resume Next skips that line and the grid is still
    ''' refreshed.
    ''' </summary>
    Private Sub Vettore_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Vettore.SelectedIndexChanged

        ' F_ElencoDocumenti
        On Error Resume Next

        CodiceVettore.Text = CodiceVettore.Items(Vettore.SelectedIndex)
        AggiornaGriglia()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' The shared CodiceAnagraficaRicerca is cleared first, so a value left from an earlier search
    ''' cannot be mistaken for a new pick.
    ''' </summary>
    Private Sub CercaAnagrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CercaAnagrafica.Click

        ' F_ElencoDocumenti
        On Error Resume Next

        CodiceAnagraficaRicerca = ""

        ' Disposing the default instance makes ShowDialog open a fresh search form each time, so
        ' no earlier state carries over.
        F_CercaAnagrafica.Dispose()
        F_CercaAnagrafica.ShowDialog()

        If CodiceAnagraficaRicerca <> "" Then

            ' The old registry fields are cleared before loading the chosen code.
            ' CaricaDatiAnagrafica("Codice") then fills them from CodiceAnagrafica, and only after
            ' that is the grid refreshed with the new filter.
            PulisciCampiRagioneSociale()

            CodiceAnagrafica.Text = CodiceAnagraficaRicerca
            CaricaDatiAnagrafica("Codice")

            AggiornaGriglia()

        End If

        On Error GoTo 0

    End Sub


End Class
