' Builds a small read-only summary grid of totals from the form's TotaleVenditeTMP,
' TotaleCorrispettiviTMP, TotaleAcquistiTMP and EsistenzaCorrispettivi values. These must be set
' before AggiornaGrigliaRiepilogo runs, because it rebuilds the columns and rows from scratch on
' each call. The MouseUp and SelectionChanged handlers clear any selection, so no cell ever stays
' highlighted. A menu handler opens the realignment form and puts focus on its grid.
Partial Public Class F_RegistroIva
    Inherits System.Windows.Forms.Form

    Public Sub AggiornaGrigliaRiepilogo()

        ' The grid is hidden and unbound before ColumnCount = 0 removes the columns left by an
        ' earlier call, so the rebuild starts from an empty grid.
        GrigliaRiepilogo.Visible = False
        GrigliaRiepilogo.DataSource = Nothing
        GrigliaRiepilogo.RowCount = 1

        GrigliaRiepilogo.ColumnCount = 0
        GrigliaRiepilogo.Refresh()
        GrigliaRiepilogo.AutoGenerateColumns = False

        ' In VB each variable in this declaration gets its own new column instance.
        Dim Colonna, Colonna2, Colonna3 As New DataGridViewTextBoxColumn


        Colonna.Width = 78

        ' The unlabelled text column stretches over whatever width the two 65-wide amount columns
        ' leave.
        Colonna.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Colonna2.HeaderText = "a Debito"
        Colonna2.DefaultCellStyle.Format = g_FormatoValuta
        Colonna2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Colonna2.DefaultCellStyle.ForeColor = Color.FromArgb(192, 0, 0) 'Rosso
        Colonna2.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Colonna2.Width = 65

        Colonna3.HeaderText = "a Credito"
        Colonna3.DefaultCellStyle.Format = g_FormatoValuta
        Colonna3.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Colonna3.DefaultCellStyle.ForeColor = Color.Green 'Verde Scuro
        Colonna3.DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        Colonna3.Width = 65

        GrigliaRiepilogo.Columns.Insert(0, Colonna)
        GrigliaRiepilogo.Columns.Insert(1, Colonna2)
        GrigliaRiepilogo.Columns.Insert(2, Colonna3)


        GrigliaRiepilogo.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiepilogo.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        GrigliaRiepilogo.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable


        GrigliaRiepilogo.Visible = True

        Dim CellaColore As Color

        ' A third row exists only when EsistenzaCorrispettivi is set. Otherwise the Corrispettivi
        ' row is left out and Acquisti moves up to row 1.
        If Me.EsistenzaCorrispettivi Then
            GrigliaRiepilogo.RowCount = 3
        Else
            GrigliaRiepilogo.RowCount = 2
        End If

        GrigliaRiepilogo.Rows(0).Cells(0).Value = "Vendite"
        ' A zero total shows as an empty cell, not a formatted 0. For example, TotaleVenditeTMP =
        ' 0 leaves row 0, column 1 blank.
        If Not TotaleVenditeTMP = 0 Then
            GrigliaRiepilogo.Rows(0).Cells(1).Value = Me.TotaleVenditeTMP
        Else
            GrigliaRiepilogo.Rows(0).Cells(1).Value = ""
        End If

        If EsistenzaCorrispettivi Then
            GrigliaRiepilogo.Rows(1).Cells(0).Value = "Corrispettivi"
            If Not TotaleCorrispettiviTMP = 0 Then
                GrigliaRiepilogo.Rows(1).Cells(1).Value = Me.TotaleCorrispettiviTMP
            Else
                GrigliaRiepilogo.Rows(1).Cells(1).Value = ""
            End If
            GrigliaRiepilogo.Rows(2).Cells(0).Value = "Acquisti"
            If Not TotaleAcquistiTMP = 0 Then
                ' Acquisti goes in column 2, the green credit column, while Vendite and
                ' Corrispettivi go in column 1, the red debit column.
                GrigliaRiepilogo.Rows(2).Cells(2).Value = Me.TotaleAcquistiTMP
            Else
                GrigliaRiepilogo.Rows(2).Cells(2).Value = ""
            End If
        Else
            GrigliaRiepilogo.Rows(1).Cells(0).Value = "Acquisti"
            If Not TotaleAcquistiTMP = 0 Then
                GrigliaRiepilogo.Rows(1).Cells(2).Value = Me.TotaleAcquistiTMP
            Else
                GrigliaRiepilogo.Rows(1).Cells(2).Value = ""
            End If
        End If
        GrigliaRiepilogo.ClearSelection()
    End Sub


    Private Sub GrigliaRiepilogo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrigliaRiepilogo.MouseUp
        GrigliaRiepilogo.ClearSelection()
    End Sub

    Private Sub GrigliaRiepilogo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaRiepilogo.SelectionChanged
        GrigliaRiepilogo.ClearSelection()
    End Sub
    Private Sub RiallineaSituazioneIvaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiallineaSituazioneIvaToolStripMenuItem.Click
        ' Any error while showing, restoring from minimized or focusing the form is skipped
        ' silently. GoTo 0 then turns normal error handling back on.
        On Error Resume Next
        F_RiallineamentoRegistroIva.Show()
        F_RiallineamentoRegistroIva.WindowState = FormWindowState.Normal
        F_RiallineamentoRegistroIva.Griglia.Focus()
        On Error GoTo 0
    End Sub

End Class
