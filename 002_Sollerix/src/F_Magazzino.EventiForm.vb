' Sets up this form's window lifecycle. When first shown, it restores size and centring, or
' maximisation, from a shared INI file. On each activation it reloads fields and the grid only
' when a global flag asks, then restores the stored scroll position and selected row. On closing
' it saves the window size and clears those stored positions.
Imports System.IO

Partial Public Class F_Magazzino
  Inherits System.Windows.Forms.Form

#Region "Routine F_Magazzino"
  Private Sub F_Magazzino_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
      ' Only "No" or "Si" change the window; any other value or a missing key keeps the designer
      ' size.
      If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "No" Then
        Me.Width = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Width", "", False)
        Me.Height = LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Height", "", False)
        ' Integer division centres the form, e.g. working height 1000 and form height 600 give Top
        ' 200.
        Me.Top = My.Computer.Screen.WorkingArea.Height \ 2 - Me.Height \ 2
        Me.Left = My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2
      ElseIf LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Me.Name, "Full", "", False) = "Si" Then
        Me.WindowState = FormWindowState.Maximized
      End If
    End If
  End Sub

  Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
    Me.Close()
  End Sub

  Private Sub F_Magazzino_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    ' Any failure below, such as a stored row index past the grid's last row, is skipped silently.
    On Error Resume Next
    If g_AggiornaF_MagazzinoInActivated Then
      CaricaCampo1()
      CaricaCampo2()
      CaricaCampo3()
      CaricaCampo4()
      CaricaCampo5()
      AggiornaGrigliaArticoli()
      ' Clearing the flag keeps later activations from reloading until something sets it again.
      g_AggiornaF_MagazzinoInActivated = False
    End If
    ' Zero means nothing is stored, so row 0 itself is never restored.
    If g_PrimaRigaVisualizzata <> 0 Then
      Griglia.FirstDisplayedScrollingRowIndex = g_PrimaRigaVisualizzata
      g_PrimaRigaVisualizzata = 0
    End If
    If g_RigaSelezionataMagazzino <> 0 Then
      Griglia.Focus()
      Griglia.Rows(g_RigaSelezionataMagazzino).Selected = True
      Indice.Text = Griglia.Rows(g_RigaSelezionataMagazzino).Cells(0).FormattedValue
      Griglia.Focus()
    End If
    On Error GoTo 0
  End Sub

  Private Sub F_Magazzino_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    On Error Resume Next
    SalvaDimensioniDelForm(Me.Name, Me.Width, Me.Height, Me.WindowState)
    ' Reset so the next opening starts without a stored selection or scroll position.
    g_RigaSelezionataMagazzino = 0
    g_PrimaRigaVisualizzata = 0
    F_AnteprimaDiStampa.Close()
    On Error GoTo 0
  End Sub

#End Region

End Class
