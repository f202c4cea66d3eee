' Fills nine look-up lists on the form as each gains focus, and brings a record chosen in a
' separate search dialog back into the form. Each GotFocus handler hides the caption label over
' its combo box, clears the box's list and refills it from the database with up to 99 distinct,
' ordered values of one column of TabellaAnagrafiche, starting from the text already typed. All
' handlers share the open connection ConnessioneDB and overwrite the command-text variable
' g_Comando, which therefore holds whichever query ran last. The search button resets the shared
' result variables, shows F_CercaAnagrafica modally and, only when a code comes back, copies code,
' name and index into the form and calls AggiornaGriglia.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports ZXing
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports Newtonsoft.Json
Imports System.Drawing.Drawing2D
Partial Public Class F_Scadenzario
    Inherits System.Windows.Forms.Form

#Region "GotFocus"
    ''' <summary>
    ''' Suggestion list for Campo1: runs every time the box gains focus, so the list always reflects
    ''' the table and the current text rather than an earlier load. The eight handlers below repeat
    ''' this logic unchanged for Campo2 to Campo9, so any change here must be made in all nine.
    ''' </summary>
    Private Sub Campo1Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo1Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        ' The caption label sits over the empty box and is hidden while the user types.
        LabelCampo1Anagrafiche.Visible = False
        ' The caret position and selection length are read before the list is cleared and written
        ' back right after it, so the text the user had selected stays selected once the items are
        ' emptied.
        Dim ValoreScritturaSelezionata As Long = Campo1Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo1Anagrafiche.SelectionLength

        With Campo1Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            ' GROUP BY on the single selected column returns each value once, and ORDER BY with
            ' TOP 99 keeps the first 99 values in sort order from the starting point onward.
            g_Comando = " select Top 99 Campo1 from TabellaAnagrafiche where Campo1 >= ? group by Campo1 ORDER by Campo1 "
            Scrittura.CommandText = g_Comando
            ' The typed text plus one space is the lower bound. In plain character order, with
            ' "Ros" typed the bound is "Ros ", so "Rossi" (s sorts after space) is listed while an
            ' exact "Ros" falls just below the bound; with nothing typed the bound is a single
            ' space.
            Scrittura.Parameters.AddWithValue("?", Campo1Anagrafiche.Text & " ")
            ' The command uses the connection that the rest of the form shares, and that
            ' connection must already be open before focus arrives here, since ExecuteReader is
            ' called on it directly.
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            ' With no matching rows the list simply stays empty after the clear above.
            If Reader.HasRows Then
                While Reader.Read
                    ' Empty column values are skipped so the drop-down shows no blank entries.
                    If Reader.Item("Campo1") <> "" Then
                        Campo1Anagrafiche.Items.Add(Reader.Item("Campo1"))
                    End If
                End While
            End If
            ' The reader is closed so the shared connection can run the next query, such as the
            ' one issued when the next field gains focus.
            Reader.Close()
        End With

    End Sub

    ''' <summary>
    ''' Same suggestion logic as for Campo1, applied to the Campo2 column and box.
    ''' </summary>
    Private Sub Campo2Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo2Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo2Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo2Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo2Anagrafiche.SelectionLength

        With Campo2Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo2 from TabellaAnagrafiche where Campo2 >= ? group by Campo2 ORDER by Campo2 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo2Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo2") <> "" Then
                        Campo2Anagrafiche.Items.Add(Reader.Item("Campo2"))
                    End If
                End While
            End If
            Reader.Close()
        End With

    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo3 column.
    ''' </summary>
    Private Sub Campo3Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo3Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo3Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo3Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo3Anagrafiche.SelectionLength

        With Campo3Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo3 from TabellaAnagrafiche where Campo3 >= ? group by Campo3 ORDER by Campo3 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo3Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo3") <> "" Then
                        Campo3Anagrafiche.Items.Add(Reader.Item("Campo3"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo4 column.
    ''' </summary>
    Private Sub Campo4Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo4Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo4Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo4Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo4Anagrafiche.SelectionLength

        With Campo4Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo4 from TabellaAnagrafiche where Campo4 >= ? group by Campo4 ORDER by Campo4 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo4Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo4") <> "" Then
                        Campo4Anagrafiche.Items.Add(Reader.Item("Campo4"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo5 column.
    ''' </summary>
    Private Sub Campo5Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo5Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo5Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo5Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo5Anagrafiche.SelectionLength

        With Campo5Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo5 from TabellaAnagrafiche where Campo5 >= ? group by Campo5 ORDER by Campo5 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo5Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo5") <> "" Then
                        Campo5Anagrafiche.Items.Add(Reader.Item("Campo5"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo6 column.
    ''' </summary>
    Private Sub Campo6Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo6Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo6Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo6Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo6Anagrafiche.SelectionLength

        With Campo6Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo6 from TabellaAnagrafiche where Campo6 >= ? group by Campo6 ORDER by Campo6 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo6Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo6") <> "" Then
                        Campo6Anagrafiche.Items.Add(Reader.Item("Campo6"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo7 column.
    ''' </summary>
    Private Sub Campo7Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo7Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo7Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo7Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo7Anagrafiche.SelectionLength

        With Campo7Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo7 from TabellaAnagrafiche where Campo7 >= ? group by Campo7 ORDER by Campo7 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo7Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo7") <> "" Then
                        Campo7Anagrafiche.Items.Add(Reader.Item("Campo7"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo8 column.
    ''' </summary>
    Private Sub Campo8Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo8Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo8Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo8Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo8Anagrafiche.SelectionLength

        With Campo8Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo8 from TabellaAnagrafiche where Campo8 >= ? group by Campo8 ORDER by Campo8 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo8Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo8") <> "" Then
                        Campo8Anagrafiche.Items.Add(Reader.Item("Campo8"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

    ''' <summary>
    ''' Same suggestion logic, for the Campo9 column; like the others it leaves this query text in
    ''' g_Comando.
    ''' </summary>
    Private Sub Campo9Anagrafiche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Campo9Anagrafiche.GotFocus
        Dim Scrittura As New OleDb.OleDbCommand
        LabelCampo9Anagrafiche.Visible = False
        Dim ValoreScritturaSelezionata As Long = Campo9Anagrafiche.SelectionStart
        Dim LunghezzaSelezionata As Long = Campo9Anagrafiche.SelectionLength

        With Campo9Anagrafiche
            .Items.Clear()
            .SelectionStart = ValoreScritturaSelezionata
            .SelectionLength = LunghezzaSelezionata
            g_Comando = " select Top 99 Campo9 from TabellaAnagrafiche where Campo9 >= ? group by Campo9 ORDER by Campo9 "
            Scrittura.CommandText = g_Comando
            Scrittura.Parameters.AddWithValue("?", Campo9Anagrafiche.Text & " ")
            Scrittura.Connection = ConnessioneDB
            Dim Reader As OleDb.OleDbDataReader = Scrittura.ExecuteReader
            If Reader.HasRows Then
                While Reader.Read
                    If Reader.Item("Campo9") <> "" Then
                        Campo9Anagrafiche.Items.Add(Reader.Item("Campo9"))
                    End If
                End While
            End If
            Reader.Close()
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Opens the record search dialog and, if the user picks one, loads its code, name and index
    ''' into the form and refreshes the grid.
    ''' </summary>
    Private Sub CercaAnagrafica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CercaAnagrafica.Click
        ' From here to the matching On Error GoTo 0, any run-time error makes execution continue
        ' with the next statement, so a failing step is passed over silently.
        On Error Resume Next
        ' The code is cleared first so that, if the dialog closes without a choice, the test below
        ' sees an empty value and the form is left unchanged.
        CodiceAnagraficaRicerca = ""
        ' Disposing the default instance before showing it makes the dialog open as a fresh
        ' instance each time rather than keeping the state of the previous search.
        F_CercaAnagrafica.Dispose()
        ' ShowDialog blocks until the search form closes; the dialog is expected to set
        ' CodiceAnagraficaRicerca, DenominazioneAnagraficaRicerca and IndiceAnagraficaRicerca when
        ' a record is chosen.
        F_CercaAnagrafica.ShowDialog()
        ' Only a non-empty code counts as a choice, which is why it was reset above.
        If CodiceAnagraficaRicerca <> "" Then
            ' The three fields are blanked before the new values are written, so no value from the
            ' previous record remains in any of them.
            IndiceAnagrafica.Text = ""
            CodiceAnagrafica.Text = ""
            Anagrafica.Text = ""
            ' Code, name and index come from the three values the dialog set, keeping the form
            ' fields consistent with one another.
            CodiceAnagrafica.Text = CodiceAnagraficaRicerca
            Anagrafica.Text = DenominazioneAnagraficaRicerca
            IndiceAnagrafica.Text = IndiceAnagraficaRicerca
            ' The grid is refreshed only after all three fields hold the new record's values.
            AggiornaGriglia()
        End If
        ' Normal error handling is restored before the handler ends.
        On Error GoTo 0
    End Sub

End Class
