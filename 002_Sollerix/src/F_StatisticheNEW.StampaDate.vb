' Fills the print table TabellaStampa from one of the two statistics grids, and connects the
' form's filter controls (dates, year and month, warehouse, display toggles, article order) to
' refreshing the view. PreparaStampaUscita and PreparaStampaIngresso first empty the table. They
' then walk their grid row by row and insert print rows whose column layout follows the text of
' TipoVisualizzazione. Both share the connection ConnessioneDBLSollerix and build their SQL in the
' shared g_Comando. The date handlers pass the current date to the calendar dialog through
' g_DataSelezionata and read the chosen date back from it after ShowDialog returns. Most filter
' changes end by calling Aggiorna.
Imports System.Data.OleDb

Partial Public Class F_StatisticheNEW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds TabellaStampa from GrigliaUscita. The progress bar maximum is set to the grid's row
    ''' count, so the one step per row taken at the end of the loop brings Value exactly to Maximum.
    ''' </summary>
    Sub PreparaStampaUscita()

        ' One command object serves the delete and every insert. Each block sets CommandText,
        ' Connection and the parameter list again before executing.
        Dim CMDSollerix As New OleDbCommand

        ProgressBarMenu.Maximum = GrigliaUscita.RowCount
        ProgressBarMenu.Value = 0

        ' The DELETE has no WHERE clause, so rows from any earlier print are removed and the table
        ' holds only what this pass inserts. It runs before the row check, so an empty grid leaves
        ' an empty table.
        g_Comando = "DELETE from TabellaStampa "
        CMDSollerix.CommandText = g_Comando
        CMDSollerix.Connection = ConnessioneDBLSollerix
        CMDSollerix.ExecuteNonQuery()
        CMDSollerix.Dispose()

        If GrigliaUscita.Rows.Count > 0 Then

            For i As Integer = 0 To GrigliaUscita.RowCount - 1

                ' The three layout checks are separate If blocks, not ElseIf. Text containing more
                ' than one keyword inserts one row per matching layout. Text containing none
                ' inserts nothing, but the progress bar still advances.
                If TipoVisualizzazione.Text.Contains("Documenti") Then

                    ' OLE DB binds the ? placeholders by position, not by name. The order of the
                    ' AddWithValue calls must match this column list; the "@" names play no part.
                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4,  Descrizione5, Descrizione6) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?)"

                    CMDSollerix.CommandText = g_Comando
                    CMDSollerix.Connection = ConnessioneDBLSollerix
                    CMDSollerix.Parameters.Clear()
                    ' Builds the row heading: cells 1 and 2 joined by " - ", then " n° ", then
                    ' cells 3 and 4 with no separator, then " del " and cell 5. Cells A, B, 12, /X
                    ' and D give "A - B n° 12/X del D". Cell 6 is never read.
                    CMDSollerix.Parameters.AddWithValue("@Descrizione1", ConvertiInStringa(GrigliaUscita.Rows(i).Cells(1).FormattedValue) & " - " & ConvertiInStringa(GrigliaUscita.Rows(i).Cells(2).FormattedValue) & " n° " & ConvertiInStringa(GrigliaUscita.Rows(i).Cells(3).FormattedValue) & ConvertiInStringa(GrigliaUscita.Rows(i).Cells(4).FormattedValue) & " del " & ConvertiInStringa(GrigliaUscita.Rows(i).Cells(5).FormattedValue))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione2", CStr(ConvertiInStringa(GrigliaUscita.Rows(i).Cells(7).FormattedValue)))
                    ' Amounts are parsed with ConvertiInNumero and turned back into text with
                    ' g_DecimaliValuta decimals, so the table receives formatted strings. With 2
                    ' decimals, 1234.5 becomes 1234.50 with the current regional separators.
                    CMDSollerix.Parameters.AddWithValue("@Descrizione3", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(8).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione4", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(9).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione5", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(10).FormattedValue), g_DecimaliValuta))

                    ' Cell 11 is read only when EsistenzaDocumentiConRitenutaTMP is True.
                    ' Otherwise an empty string is bound, so the sixth placeholder still gets a
                    ' value.
                    If EsistenzaDocumentiConRitenutaTMP = True Then
                        CMDSollerix.Parameters.AddWithValue("@Descrizione6", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(11).FormattedValue), g_DecimaliValuta))
                    Else
                        CMDSollerix.Parameters.AddWithValue("@Descrizione6", "")
                    End If

                    CMDSollerix.ExecuteNonQuery()
                    CMDSollerix.Dispose()

                End If

                ' Iva layout: cell 0 as text. Cell 1 is parsed as a number and converted with
                ' CStr, so it prints without fixed decimals. Cells 2 to 4 use the currency
                ' decimals.
                If TipoVisualizzazione.Text.Contains("Iva") Then

                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4,  Descrizione5) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?)"

                    CMDSollerix.CommandText = g_Comando
                    CMDSollerix.Connection = ConnessioneDBLSollerix
                    CMDSollerix.Parameters.Clear()
                    CMDSollerix.Parameters.AddWithValue("@Descrizione1", CStr(ConvertiInStringa(GrigliaUscita.Rows(i).Cells(0).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione2", CStr(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(1).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione3", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(2).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione4", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(3).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione5", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.ExecuteNonQuery()
                    CMDSollerix.Dispose()

                End If

                ' Articoli layout: cell 2 is formatted with g_DecimaliQta and cell 3 with
                ' g_DecimaliValuta, so quantity and amount can show different precision.
                If TipoVisualizzazione.Text.Contains("Articoli") Then


                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?)"

                    CMDSollerix.CommandText = g_Comando
                    CMDSollerix.Connection = ConnessioneDBLSollerix
                    CMDSollerix.Parameters.Clear()
                    CMDSollerix.Parameters.AddWithValue("@Descrizione1", CStr(ConvertiInStringa(GrigliaUscita.Rows(i).Cells(0).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione2", CStr(ConvertiInStringa(GrigliaUscita.Rows(i).Cells(1).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione3", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(2).FormattedValue), g_DecimaliQta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione4", FormatNumber(ConvertiInNumero(GrigliaUscita.Rows(i).Cells(3).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.ExecuteNonQuery()
                    CMDSollerix.Dispose()

                End If

                ' Runs once per grid row, whatever layout matched, so Value never passes the
                ' Maximum set above.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ' Repaints the bar while the loop runs; other event handlers wait until it
                ' finishes.
                ProgressBarMenu.Refresh()

            Next

        End If

    End Sub

    ''' <summary>
    ''' Mirror of PreparaStampaUscita for GrigliaIngresso. The Iva and Articoli layouts read the
    ''' same cells; only the Documenti layout uses different cell positions.
    ''' </summary>
    Sub PreparaStampaIngresso()

        Dim CMDSollerix As New OleDbCommand

        ProgressBarMenu.Maximum = GrigliaIngresso.RowCount
        ProgressBarMenu.Value = 0

        g_Comando = "DELETE from TabellaStampa "
        CMDSollerix.CommandText = g_Comando
        CMDSollerix.Connection = ConnessioneDBLSollerix
        CMDSollerix.ExecuteNonQuery()
        CMDSollerix.Dispose()

        If GrigliaIngresso.Rows.Count > 0 Then

            For i As Integer = 0 To GrigliaIngresso.RowCount - 1

                If TipoVisualizzazione.Text.Contains("Documenti") Then

                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4,  Descrizione5, Descrizione6) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?, ?)"

                    CMDSollerix.CommandText = g_Comando
                    CMDSollerix.Connection = ConnessioneDBLSollerix
                    CMDSollerix.Parameters.Clear()
                    ' The heading here has no " - " part: cell 1, " n° ", cell 2, " del ", cell 3.
                    ' Cells A, 12 and D give "A n° 12 del D". Cell 4 is skipped, and amounts come
                    ' from cells 6 to 8.
                    CMDSollerix.Parameters.AddWithValue("@Descrizione1", ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(1).FormattedValue) & " n° " & ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(2).FormattedValue) & " del " & ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(3).FormattedValue))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione2", CStr(ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(5).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione3", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(6).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione4", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(7).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione5", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(8).FormattedValue), g_DecimaliValuta))

                    ' The same flag as in the outgoing print decides whether cell 9 fills
                    ' Descrizione6.
                    If EsistenzaDocumentiConRitenutaTMP = True Then
                        CMDSollerix.Parameters.AddWithValue("@Descrizione6", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(9).FormattedValue), g_DecimaliValuta))
                    Else
                        CMDSollerix.Parameters.AddWithValue("@Descrizione6", "")
                    End If

                    CMDSollerix.ExecuteNonQuery()
                    CMDSollerix.Dispose()

                End If

                If TipoVisualizzazione.Text.Contains("Iva") Then

                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4,  Descrizione5) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?, ?)"

                    CMDSollerix.CommandText = g_Comando
                    CMDSollerix.Connection = ConnessioneDBLSollerix
                    CMDSollerix.Parameters.Clear()
                    CMDSollerix.Parameters.AddWithValue("@Descrizione1", CStr(ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(0).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione2", CStr(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(1).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione3", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(2).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione4", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(3).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione5", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(4).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.ExecuteNonQuery()
                    CMDSollerix.Dispose()

                End If

                If TipoVisualizzazione.Text.Contains("Articoli") Then

                    g_Comando = "INSERT INTO TabellaStampa (Descrizione1, Descrizione2, Descrizione3, Descrizione4) "
                    g_Comando = g_Comando & "VALUES (?, ?, ?, ?)"

                    CMDSollerix.CommandText = g_Comando
                    CMDSollerix.Connection = ConnessioneDBLSollerix
                    CMDSollerix.Parameters.Clear()
                    CMDSollerix.Parameters.AddWithValue("@Descrizione1", CStr(ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(0).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione2", CStr(ConvertiInStringa(GrigliaIngresso.Rows(i).Cells(1).FormattedValue)))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione3", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(2).FormattedValue), g_DecimaliQta))
                    CMDSollerix.Parameters.AddWithValue("@Descrizione4", FormatNumber(ConvertiInNumero(GrigliaIngresso.Rows(i).Cells(3).FormattedValue), g_DecimaliValuta))
                    CMDSollerix.ExecuteNonQuery()
                    CMDSollerix.Dispose()

                End If

                ' One step per row, as in PreparaStampaUscita; Refresh repaints the bar while the
                ' loop still holds the UI thread.
                ProgressBarMenu.Value = ProgressBarMenu.Value + 1
                ProgressBarMenu.Refresh()

            Next

        End If

    End Sub

#Region "EVENTI SCHERMO"

    ''' <summary>
    ''' Only the mouse release on this toggle triggers a refresh here; no other event of the control
    ''' is handled in this class.
    ''' </summary>
    Private Sub VisualizzaTotaleDocumento_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaTotaleDocumento.MouseUp
        Aggiorna()
    End Sub

    Private Sub VisualizzaTotaleDovuto_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaTotaleDovuto.MouseUp
        Aggiorna()
    End Sub

    Private Sub Magazzino_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Magazzino.SelectedIndexChanged
        ' Relies on CodiceMagazzino holding the codes in the same order as the names in Magazzino,
        ' so one index picks the matching code.
        CodiceMagazzino.Text = CodiceMagazzino.Items.Item(Magazzino.SelectedIndex)
        Aggiorna()
    End Sub

    ''' <summary>
    ''' Rebuilds and re-totals both article grids with the new order without calling Aggiorna, so
    ''' the other views and filters are not recomputed.
    ''' </summary>
    Private Sub OrdinamentoArticoli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdinamentoArticoli.SelectedIndexChanged

        AggiornaGrigliaArticoliUscita()
        CalcolaTotaliArticoliUscita()
        AggiornaGrigliaArticoliIngresso()
        CalcolaTotaliArticoliIngresso()

    End Sub

#Region "EVENTI DATA"

#Region "DAL"

    ''' <summary>
    ''' The placeholder label opens the calendar on a click. The dialog is seeded with the current
    ''' text, and a non-empty result replaces it. Aggiorna runs even when the dialog returns
    ''' nothing.
    ''' </summary>
    Private Sub LabelDal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDal.Click

        ' Any error from the dialog or from Aggiorna is skipped, and execution carries on with the
        ' next statement.
        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        Aggiorna()

        ' Moving focus to the box raises Dal_GotFocus, which keeps the label hidden and selects
        ' the text.
        Dal.Focus()

        On Error GoTo 0


    End Sub

    ''' <summary>
    ''' LabelDal acts as a placeholder over the box. It is hidden while the box has focus, and
    ''' SelectAll lets typing replace the whole date.
    ''' </summary>
    Private Sub Dal_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.GotFocus
        LabelDal.Visible = False
        If Dal.Text <> "" Then Dal.SelectAll()
    End Sub

    Private Sub Dal_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.LostFocus

        ' Label visibility is decided on the text before it is normalised. When validation then
        ' clears the text, Dal_TextChanged sets the label again.
        If Dal.Text = "" Then LabelDal.Visible = True Else LabelDal.Visible = False

        ' ConvertiInData normalises what was typed, and anything IsDateCris rejects is wiped.
        ' Nothing here calls Aggiorna, so a typed date takes effect only on the next refresh.
        Dal.Text = ConvertiInData(Dal.Text)
        If IsDateCris(Dal.Text) = False Then Dal.Text = ""

    End Sub

    Private Sub Dal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.TextChanged

        ' Shows the placeholder only for an empty box without focus, so clearing the date from
        ' code, as the year handler does, brings the label back.
        If Dal.Text = "" And Dal.Focused = False Then LabelDal.Visible = True Else LabelDal.Visible = False

    End Sub

    ''' <summary>
    ''' Same calendar round trip as the label click, without moving focus, since a double-click
    ''' lands on the box itself.
    ''' </summary>
    Private Sub Dal_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dal.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Dal.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Dal.Text = g_DataSelezionata
        Aggiorna()

        On Error GoTo 0

    End Sub

#End Region

#Region "AL"

    ''' <summary>
    ''' Same calendar round trip as LabelDal_Click, applied to the end date.
    ''' </summary>
    Private Sub LabelAl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAl.Click

        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        Aggiorna()

        Al.Focus()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Hides the end-date placeholder and selects the text so typing overwrites it.
    ''' </summary>
    Private Sub Al_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.GotFocus
        LabelAl.Visible = False
        If Al.Text <> "" Then Al.SelectAll()
    End Sub

    ''' <summary>
    ''' Same normalise-and-clear rule as Dal_LostFocus. Here too nothing calls Aggiorna.
    ''' </summary>
    Private Sub Al_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.LostFocus

        If Al.Text = "" Then LabelAl.Visible = True Else LabelAl.Visible = False

        Al.Text = ConvertiInData(Al.Text)
        If IsDateCris(Al.Text) = False Then Al.Text = ""

    End Sub

    ''' <summary>
    ''' The label shows only when the end date is empty and the box is not focused.
    ''' </summary>
    Private Sub Al_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.TextChanged

        If Al.Text = "" And Al.Focused = False Then LabelAl.Visible = True Else LabelAl.Visible = False

    End Sub

    ''' <summary>
    ''' Double-click on the end date opens the calendar seeded with its current text.
    ''' </summary>
    Private Sub Al_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Al.DoubleClick

        On Error Resume Next

        g_DataSelezionata = Al.Text
        F_Calendario.ShowDialog()
        If g_DataSelezionata <> "" Then Al.Text = g_DataSelezionata
        Aggiorna()

        On Error GoTo 0

    End Sub

#End Region

    ''' <summary>
    ''' Derives the date range from the year and month as dd/MM/yyyy strings. An empty year clears
    ''' both dates and the month. With a month, the range covers that month, so year X with Aprile
    ''' gives 01/04/X to 30/04/X. Without a month, it covers 01/01/X to 31/12/X.
    ''' </summary>
    Private Sub Anno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Anno.SelectedIndexChanged

        If Anno.Text = "" Then

            Dal.Text = ""
            Al.Text = ""
            Mese.Text = ""

        Else

            If Mese.Text <> "" Then

                ' A month text that matches none of the names leaves Dal and Al unchanged, yet
                ' Aggiorna still runs below.
                Select Case Mese.Text

                    Case "Gennaio"

                        Dal.Text = "01/01/" & Anno.Text
                        Al.Text = "31/01/" & Anno.Text

                    Case "Febbraio"

                        Dal.Text = "01/02/" & Anno.Text
                        ' The last day of February comes from GiorniMese with the chosen year, so
                        ' it follows that year; the other months use fixed last days.
                        Al.Text = GiorniMese(2, Anno.Text) & "/02/" & Anno.Text

                    Case "Marzo"

                        Dal.Text = "01/03/" & Anno.Text
                        Al.Text = "31/03/" & Anno.Text

                    Case "Aprile"

                        Dal.Text = "01/04/" & Anno.Text
                        Al.Text = "30/04/" & Anno.Text

                    Case "Maggio"

                        Dal.Text = "01/05/" & Anno.Text
                        Al.Text = "31/05/" & Anno.Text

                    Case "Giugno"

                        Dal.Text = "01/06/" & Anno.Text
                        Al.Text = "30/06/" & Anno.Text

                    Case "Luglio"

                        Dal.Text = "01/07/" & Anno.Text
                        Al.Text = "31/07/" & Anno.Text

                    Case "Agosto"

                        Dal.Text = "01/08/" & Anno.Text
                        Al.Text = "31/08/" & Anno.Text

                    Case "Settembre"

                        Dal.Text = "01/09/" & Anno.Text
                        Al.Text = "30/09/" & Anno.Text

                    Case "Ottobre"

                        Dal.Text = "01/10/" & Anno.Text
                        Al.Text = "31/10/" & Anno.Text

                    Case "Novembre"

                        Dal.Text = "01/11/" & Anno.Text
                        Al.Text = "30/11/" & Anno.Text

                    Case "Dicembre"

                        Dal.Text = "01/12/" & Anno.Text
                        Al.Text = "31/12/" & Anno.Text

                End Select

            Else

                Dal.Text = "01/01/" & Anno.Text
                Al.Text = "31/12/" & Anno.Text

            End If

        End If

        ' Runs on every branch, including the clearing of both dates, so the grids always follow
        ' the new range.
        Aggiorna()

    End Sub

#End Region

#End Region


End Class
