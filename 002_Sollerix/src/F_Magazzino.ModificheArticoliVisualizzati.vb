' Applies one bulk change to every article row shown in the grid Griglia. The possible changes are
' the NonMovimentaMagazzino flag, ScortaMinima, QuantitaRiordino, or the Attivo flag of matching
' rows in TabellaMagazziniAssociataArticoli. Each bulk method asks for confirmation, locks the
' form and sets up the progress bar and counter label, then builds one UPDATE per row in the
' shared g_Comando. When g_ArchivioinCloud is False that statement runs at once on ConnessioneDB;
' otherwise all statements are joined with semicolons and executed as one command after the loop.
' A Finally block restores the form, after which the grid is reloaded and F_MsgBox is shown; the
' mouse-up handlers save or adjust filter checkboxes and reload the grid.
Imports System.Data.OleDb
Imports System
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class F_Magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' StatoTMP equal to "Movimenta" writes NonMovimentaMagazzino = 0; any other value, including
    ''' an empty string, writes 1.
    ''' </summary>
    Public Sub ModificaMovimentazioneGiacenzeArticoliVisualizzati(ByVal StatoTMP As String)
        Dim Comando As New OleDbCommand
        Dim ComandoInCloud As New OleDbCommand
        Dim RigaCorrente As Integer
        Dim ComInCloud As String
        Dim Risposta As Boolean

        ' Risposta is True for any answer except Yes, so both No and Cancel abort; the third
        ' button is the default, so pressing Enter also aborts.
        Risposta = MsgBox("Attenzione, procedere con la modifica?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, Nothing) <> MsgBoxResult.Yes
        If Risposta = True Then Exit Sub

        Griglia.ClearSelection()
        ' The maximum equals the row count and the loop adds 1 per row, so with 25 rows the bar
        ' reaches exactly 25.
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "1 di " & Griglia.RowCount
        Cursor = Cursors.WaitCursor
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try

        ' Semaforo is called with "Rosso" only in cloud mode, and the Finally block calls it with
        ' "Verde" under the same condition, so the two calls stay paired even on error.
        If g_ArchivioinCloud Then Semaforo("Rosso")
        ComInCloud = ""

        ' With an empty grid the loop does not run, ComInCloud stays empty and the batch step
        ' below is skipped.
        For RigaCorrente = 0 To Griglia.RowCount - 1

            If StatoTMP = "Movimenta" Then
                g_Comando = "UPDATE TabellaArticoli SET "
                g_Comando = g_Comando & "NonMovimentaMagazzino = 0 "
                ' Val reads the leading number of cell 0's displayed text: "123" gives 123, while
                ' text that does not start with a digit gives 0, which targets indice = 0.
                g_Comando = g_Comando & "WHERE indice = " & Val(Griglia.Rows(RigaCorrente).Cells(0).FormattedValue) & " "
            Else
                g_Comando = "UPDATE TabellaArticoli SET "
                g_Comando = g_Comando & "NonMovimentaMagazzino = 1 "
                g_Comando = g_Comando & "WHERE indice = " & Val(Griglia.Rows(RigaCorrente).Cells(0).FormattedValue) & " "
            End If

            ' The statement is appended in both modes but only used in cloud mode; two rows give
            ' "UPDATE ... WHERE indice = 5 ;UPDATE ... WHERE indice = 7 ;".
            ComInCloud = ComInCloud & g_Comando & ";"
            ' The empty Then branch means nothing is executed per row in cloud mode.
            If g_ArchivioinCloud Then
            Else
                ' CommandText and Connection are set again on every iteration because the same
                ' command object is disposed at the end of each row.
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            LabelContatore.Text = (RigaCorrente + 1) & " di " & Griglia.RowCount
            ' The loop runs on the UI thread without yielding, so these Refresh calls are what
            ' repaint the counter and bar while rows are processed.
            LabelContatore.Refresh()
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next

        ' All collected statements go to the database in a single ExecuteNonQuery, so in cloud
        ' mode no row is written until the loop has finished.
        If g_ArchivioinCloud And ComInCloud <> "" Then
            ComandoInCloud.CommandText = ComInCloud
            ComandoInCloud.Connection = ConnessioneDB
            ComandoInCloud.ExecuteNonQuery()
            ComandoInCloud.Dispose()
        End If

        Finally
        ' There is no Catch, so on an exception this block still unlocks the form and restores the
        ' cursor. The exception then propagates, and the log, grid reload and message box after
        ' End Try are skipped.
        If g_ArchivioinCloud Then Semaforo("Verde")
        LabelContatore.Text = ""
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Cursor = Cursors.Default
        End Try
        ' The log entry is written only after the Try block completes without an exception.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica stato articoli di magazzino (Check: ... non movimentare le giacenze...)", False)

        ' Reloading the grid shows the new values; the progress bar is reset only after the
        ' reload.
        AggiornaGrigliaArticoli()
        ProgressBarMenu.Value = 0

        F_MsgBox.Show()

    End Sub

    ''' <summary>
    ''' A value of 0 is stored as Null rather than 0, so zero and "no minimum stock" are not
    ''' distinguished in TabellaArticoli.
    ''' </summary>
    Public Sub ModificaScortaMinimaArticoliVisualizzati(ByVal ScortaMinima As Double)
        Dim Comando As New OleDbCommand
        Dim ComandoInCloud As New OleDbCommand
        Dim RigaCorrente As Integer
        Dim ComInCloud As String
        Dim Risposta As Boolean

        Risposta = MsgBox("Attenzione, procedere con la modifica?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, Nothing) <> MsgBoxResult.Yes
        If Risposta = True Then Exit Sub

        Griglia.ClearSelection()
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "1 di " & Griglia.RowCount
        Cursor = Cursors.WaitCursor
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try

        If g_ArchivioinCloud Then Semaforo("Rosso")
        ComInCloud = ""

        For RigaCorrente = 0 To Griglia.RowCount - 1

            g_Comando = "UPDATE TabellaArticoli SET "
            If ScortaMinima = 0 Then
                g_Comando = g_Comando & "ScortaMinima = Null "
            Else
                ' Str always uses a period as the decimal separator and adds a leading space for
                ' non-negative numbers. For example, 2.5 becomes " 2.5", giving "ScortaMinima =
                ' 2.5 " regardless of the regional settings.
                g_Comando = g_Comando & "ScortaMinima = " & Str(ScortaMinima) & " "
            End If
            g_Comando = g_Comando & "WHERE indice = " & Val(Griglia.Rows(RigaCorrente).Cells(0).FormattedValue) & " "

            ComInCloud = ComInCloud & g_Comando & ";"
            If g_ArchivioinCloud Then
            Else
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            LabelContatore.Text = (RigaCorrente + 1) & " di " & Griglia.RowCount
            LabelContatore.Refresh()
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next

        If g_ArchivioinCloud And ComInCloud <> "" Then
            ComandoInCloud.CommandText = ComInCloud
            ComandoInCloud.Connection = ConnessioneDB
            ComandoInCloud.ExecuteNonQuery()
            ComandoInCloud.Dispose()
        End If

        Finally
        If g_ArchivioinCloud Then Semaforo("Verde")
        LabelContatore.Text = ""
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Cursor = Cursors.Default
        End Try
        AggiornaGrigliaArticoli()
        ProgressBarMenu.Value = 0

        F_MsgBox.Show()

    End Sub

    ''' <summary>
    ''' Same flow as ModificaScortaMinimaArticoliVisualizzati, but for QuantitaRiordino; 0 is again
    ''' written as Null.
    ''' </summary>
    Public Sub ModificaQuantitaRiordinoArticoliVisualizzati(ByVal QuantitaRiordino As Double)
        Dim Comando As New OleDbCommand
        Dim ComandoInCloud As New OleDbCommand
        Dim RigaCorrente As Integer
        Dim ComInCloud As String
        Dim Risposta As Boolean

        Risposta = MsgBox("Attenzione, procedere con la modifica?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, Nothing) <> MsgBoxResult.Yes
        If Risposta = True Then Exit Sub

        Griglia.ClearSelection()
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "1 di " & Griglia.RowCount
        Cursor = Cursors.WaitCursor
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try

        If g_ArchivioinCloud Then Semaforo("Rosso")
        ComInCloud = ""

        For RigaCorrente = 0 To Griglia.RowCount - 1

            g_Comando = "UPDATE TabellaArticoli SET "
            If QuantitaRiordino = 0 Then
                g_Comando = g_Comando & "QuantitaRiordino = Null "
            Else
                ' Str keeps the period separator here too: 10.75 becomes " 10.75".
                g_Comando = g_Comando & "QuantitaRiordino = " & Str(QuantitaRiordino) & " "
            End If
            g_Comando = g_Comando & "WHERE indice = " & Val(Griglia.Rows(RigaCorrente).Cells(0).FormattedValue) & " "

            ComInCloud = ComInCloud & g_Comando & ";"
            If g_ArchivioinCloud Then
            Else
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            LabelContatore.Text = (RigaCorrente + 1) & " di " & Griglia.RowCount
            LabelContatore.Refresh()
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next

        If g_ArchivioinCloud And ComInCloud <> "" Then
            ComandoInCloud.CommandText = ComInCloud
            ComandoInCloud.Connection = ConnessioneDB
            ComandoInCloud.ExecuteNonQuery()
            ComandoInCloud.Dispose()
        End If

        Finally
        If g_ArchivioinCloud Then Semaforo("Verde")
        LabelContatore.Text = ""
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Cursor = Cursors.Default
        End Try
        AggiornaGrigliaArticoli()
        ProgressBarMenu.Value = 0

        F_MsgBox.Show()

    End Sub

    ''' <summary>
    ''' Matches rows by the article code taken from grid cell 1, not by the index in cell 0. It sets
    ''' Attivo = 1 on every TabellaMagazziniAssociataArticoli row with that code.
    ''' </summary>
    Public Sub InserisciArticoliVisualizzatiInTuttiIMagazzini()
        Dim Comando As New OleDbCommand
        Dim ComandoInCloud As New OleDbCommand
        Dim RigaCorrente As Integer
        Dim ComInCloud As String
        Dim Risposta As Boolean

        Risposta = MsgBox("Attenzione, procedere con la modifica?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton3, Nothing) <> MsgBoxResult.Yes
        If Risposta = True Then Exit Sub

        Griglia.ClearSelection()
        ProgressBarMenu.Maximum = Griglia.RowCount
        ProgressBarMenu.Value = 0
        LabelContatore.Text = "1 di " & Griglia.RowCount
        Cursor = Cursors.WaitCursor
        BloccaSbloccaFormPerCalcoloListini("Blocca")
        Try

        If g_ArchivioinCloud Then Semaforo("Rosso")
        ComInCloud = ""

        For RigaCorrente = 0 To Griglia.RowCount - 1

            ' ConvertiInStringa turns the displayed code into the String bound to the positional
            ' "?" placeholder below.
            Dim CodiceArticolo As String = ConvertiInStringa(Griglia.Rows(RigaCorrente).Cells(1).FormattedValue)

            g_Comando = "UPDATE TabellaMagazziniAssociataArticoli SET "
            g_Comando = g_Comando & "Attivo = 1 "
            g_Comando = g_Comando & "WHERE CodiceArticoloAssociato = ?"

            ComInCloud = ComInCloud & g_Comando & ";"
            If g_ArchivioinCloud Then
                ' In cloud mode each row adds one parameter to ComandoInCloud. The batch of N
                ' statements therefore carries N "?" markers bound in row order to N codes, and
                ' the two orders must stay aligned.
                ComandoInCloud.Parameters.AddWithValue("?", CodiceArticolo)
            Else
                Comando.CommandText = g_Comando
                Comando.Connection = ConnessioneDB
                ' Clearing first ensures that only the current row's code is bound, since the same
                ' command object is reused on each iteration.
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue("?", CodiceArticolo)
                Comando.ExecuteNonQuery()
                Comando.Dispose()
            End If

            LabelContatore.Text = (RigaCorrente + 1) & " di " & Griglia.RowCount
            LabelContatore.Refresh()
            ProgressBarMenu.Value = ProgressBarMenu.Value + 1
            ProgressBarMenu.Refresh()

        Next

        If g_ArchivioinCloud And ComInCloud <> "" Then
            ComandoInCloud.CommandText = ComInCloud
            ComandoInCloud.Connection = ConnessioneDB
            ComandoInCloud.ExecuteNonQuery()
            ComandoInCloud.Dispose()
        End If

        Finally
        If g_ArchivioinCloud Then Semaforo("Verde")
        LabelContatore.Text = ""
        BloccaSbloccaFormPerCalcoloListini("Sblocca")
        Cursor = Cursors.Default
        End Try
        ' This logs the same text as the movement-flag method.
        If g_DisabilitaLogOperazioni = False Then ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Modifica stato articoli di magazzino (Check: ... non movimentare le giacenze...)", False)

        AggiornaGrigliaArticoli()
        ProgressBarMenu.Value = 0

        F_MsgBox.Show()

    End Sub

    Private Sub NoQtaUgualeAZero_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NoQtaUgualeAZero.MouseUp
        ' Boolean.GetHashCode returns 1 for True and 0 for False, so the setting is stored as an
        ' integer flag under this key before the grid reloads.
        ScriviVarInteger("F_Magazzino_NoQtaUgualeAZero", NoQtaUgualeAZero.Checked.GetHashCode)
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub NoQtaMinoreDiZero_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NoQtaMinoreDiZero.MouseUp
        ' Stored as 1 or 0, in the same way as NoQtaUgualeAZero.
        ScriviVarInteger("F_Magazzino_NoQtaMinoreDiZero", NoQtaMinoreDiZero.Checked.GetHashCode)
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub NoQtaMaggioreDiZero_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NoQtaMaggioreDiZero.MouseUp
        ' Stored as 1 or 0, in the same way as NoQtaUgualeAZero.
        ScriviVarInteger("F_Magazzino_NoQtaMaggioreDiZero", NoQtaMaggioreDiZero.Checked.GetHashCode)
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub VisualizzaOrdinatiDaCliente_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaOrdinatiDaCliente.MouseUp
        ' Clearing the opposite checkbox keeps the two order filters mutually exclusive before the
        ' grid is reloaded.
        VisualizzaOrdinatiAFornitore.Checked = False
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub VisualizzaOrdinatiAFornitore_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaOrdinatiAFornitore.MouseUp
        ' Clears the client-order filter, so the two filters cannot both stay checked.
        VisualizzaOrdinatiDaCliente.Checked = False
        AggiornaGrigliaArticoli()
    End Sub

    Private Sub VisualizzaNonMovimentano_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VisualizzaNonMovimentano.MouseUp
        ' This filter is not saved; the handler only reloads the grid.
        AggiornaGrigliaArticoli()
    End Sub

End Class
