' Exports the visible columns of Griglia to a tab-separated text file that the user picks, writing
' one line per grid row. The handler first checks activation and that rows exist, then asks for a
' path. It walks rows and columns to build each line, advancing ProgressBarMenu and pumping
' messages after each row. It then optionally logs the export and starts
' TimerProgressBarEsportazione. Errors jump to an On Error handler that either aborts or resumes
' at the next statement.
Imports System.IO

Partial Public Class F_ElencoAnagrafiche
    Inherits System.Windows.Forms.Form

    Private Sub InTXTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InTXTToolStripMenuItem.Click
        ' Set on the first handled error so the "completed with errors" message shows only once
        ' and the final success message is suppressed.
        Dim PrimaVoltaErrore As Boolean
        On Error GoTo ErrorHandler
        Dim Stringa As String, Posizione As Integer, FileEsportazione As StreamWriter
        Dim Colonna As Integer, Risultato As String = "", Separatore As String = "", CampoTemp As String

        If g_Attivato = False Then
            MsgBox("Attenzione, funzione non disponibile in versione DEMO!", vbExclamation)
            F_Licenza.Close()
            F_Licenza.ShowDialog()
            Exit Sub
        End If

        If Griglia.RowCount = 0 Then
            MsgBox("Attenzione, nessun record da esportare!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Separatore = vbTab

        ' Maximum equals the row count because Value is incremented once per written row.
        Me.ProgressBarMenu.Maximum = Me.Griglia.RowCount
        Me.ProgressBarMenu.Value = 0
        Me.SaveFileDialog1.Filter = "File di Testo|*.txt"

        ' The suggested file name is the selected Tipologia, or "Anagrafiche" when "Tutti" is
        ' selected.
        If Tipologia.Text <> "Tutti" Then
            Me.SaveFileDialog1.FileName = Tipologia.Text
        Else
            Me.SaveFileDialog1.FileName = "Anagrafiche"
        End If

        Me.SaveFileDialog1.Title = "Seleziona percorso salvataggio file txt"
        Me.SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Stringa = Me.SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        FileEsportazione = File.CreateText(Stringa)
        For Posizione = 0 To Me.Griglia.RowCount - 1 Step 1
            Risultato = ""
            CampoTemp = ""
            For Colonna = 0 To Me.Griglia.ColumnCount - 1 Step 1

                ' Only visible, non-image columns are written; hidden and image columns add
                ' neither a field nor a separator.
                If Me.Griglia.Columns(Colonna).Visible = True And Me.Griglia.Rows(Posizione).Cells(Colonna).FormattedValueType.Name <> "Image" Then
                    ' Boolean cells are written as "1" or "0"; other cells are trimmed and passed
                    ' through PulisciStringaPerEsportazioniInTXT.
                    If Me.Griglia.Rows(Posizione).Cells(Colonna).FormattedValueType.Name = "Boolean" Then
                        If Me.Griglia.Rows(Posizione).Cells(Colonna).FormattedValue = "True" Then
                            CampoTemp = "1"
                        Else
                            CampoTemp = "0"
                        End If
                    Else
                        CampoTemp = PulisciStringaPerEsportazioniInTXT(Trim(Me.Griglia.Rows(Posizione).Cells(Colonna).FormattedValue))
                    End If

                    ' A tab goes before every field except the first, so cells "Rossi", "Mario"
                    ' and a checked box give "Rossi<TAB>Mario<TAB>1".
                    If Risultato = "" Then
                        Risultato = CampoTemp
                    Else
                        Risultato = Risultato & Separatore & CampoTemp
                    End If

                End If

            Next
            FileEsportazione.WriteLine(Risultato)
            Me.ProgressBarMenu.Value = Me.ProgressBarMenu.Value + 1
            ' Keeps the form responsive and the progress bar repainting during long exports.
            Application.DoEvents()
        Next

        FileEsportazione.Close()

        If g_DisabilitaLogOperazioni = False Then
            ScriviLog(g_Utente, My.Computer.Name, Date.Now, "Esportazione elenco anagrafiche", False)
        End If

        Me.Cursor = Cursors.Default

        If PrimaVoltaErrore = False Then
            MsgBox("Esportazione completata!", MsgBoxStyle.Information)
        End If

        Me.TimerProgressBarEsportazione.Start()

        On Error GoTo 0
        Exit Sub
ErrorHandler:
        ' Error 57 restores the cursor, reports the file in use and leaves the method. Any other
        ' error is reported once, and Resume Next continues at the statement after the failing
        ' one, so the export carries on.
        If Err.Number = 57 Then
            Me.Cursor = Cursors.Default
            MsgBox("File in uso!", MsgBoxStyle.Critical)
        Else
            If PrimaVoltaErrore = False Then
                MsgBox("Esportazione completata con errori!", MsgBoxStyle.Exclamation)
            End If
            PrimaVoltaErrore = True
            Resume Next
        End If
    End Sub

End Class
