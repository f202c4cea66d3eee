' Restores the form's window size and state from the shared ResizeForm.ini when the form is shown,
' and saves the user's options on closing. Each checkbox is saved as an integer and each document
' code as a string, and then the current size and window state are passed to
' SalvaDimensioniDelForm.
Imports System.IO

Partial Public Class F_RaggruppamentoDocumenti
    Inherits System.Windows.Forms.Form

  Private Sub F_RaggruppamentoDocumenti_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    '4.4.17
    'Gestione del resize del form all'apertura
    If File.Exists(g_CartellaCondivisa & "\ResizeForm.ini") Then
      ' A "Full" value of "No" restores the saved width and height, "Si" maximizes, and any other
      ' value or a missing file keeps the designer size.
      If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Full", "", False) = "No" Then
        Width = CInt(LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Width", "", False))
        Height = CInt(LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Height", "", False))
        ' Integer division centers the form in the working area: with an area 1080 high and Height
        ' 600, Top = 540 - 300 = 240.
        Top = My.Computer.Screen.WorkingArea.Height \ 2 - Height \ 2
        Left = My.Computer.Screen.WorkingArea.Width \ 2 - Width \ 2
      Else
        If LeggiSuIni(g_CartellaCondivisa & "\ResizeForm.ini", Name, "Full", "", False) = "Si" Then
          WindowState = FormWindowState.Maximized
        End If
      End If
    End If
  End Sub

  Private Sub F_RaggruppamentoDocumenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Boolean.GetHashCode gives 1 for True and 0 for False, so each option is stored as 1 or 0.
    ScriviVarInteger("F_RaggruppamentoDocumenti_OmettiRiferimenti", OmettiRiferimenti.Checked.GetHashCode)
    ScriviVarInteger("F_RaggruppamentoDocumenti_RiportaDestinazioneMerce", RiportaDestinazioneMerce.Checked.GetHashCode)
    ScriviVarInteger("F_RaggruppamentoDocumenti_SoloRigheConPrezzo", SoloRigheConPrezzo.Checked.GetHashCode)
    ScriviVarInteger("F_RaggruppamentoDocumenti_SoloTotaleDocumento", SoloTotaleDocumento.Checked.GetHashCode)
    ScriviVarInteger("F_RaggruppamentoDocumenti_ImpostaFatturato", ImpostaFatturato.Checked.GetHashCode)
    '5.0.7
    ScriviVarInteger("F_RaggruppamentoDocumenti_NonInserireRigaVuota", NonInserireRigaVuota.Checked.GetHashCode)

    '4.1.21 
    ScriviVarInteger("F_RaggruppamentoDocumenti_RiportaDescrizioneIntervento", RiportaDescrizioneIntervento.Checked.GetHashCode)
    'Aggiunta salvataggio Vars.Ini 
    ScriviVarString("F_RaggruppamentoDocumenti_CodiceDocumentoPartenza", CodiceDocumentoPartenza.Text)
    ScriviVarString("F_RaggruppamentoDocumenti_CodiceDocumentoArrivo", CodiceDocumentoArrivo.Text)
    '2.7.4
    ScriviVarInteger("F_RaggruppamentoDocumenti_CaricaSoloPagamentiConfigurati", CaricaSoloPagamentiConfigurati.Checked.GetHashCode)
    ScriviVarInteger("F_RaggruppamentoDocumenti_ProponiMesePrecedente", ProponiMesePrecedente.Checked.GetHashCode)

    ' WindowState is cast to its enum integer (Normal 0, Minimized 1, Maximized 2).
    SalvaDimensioniDelForm(Name, CStr(Width), CStr(Height), CType(WindowState, Integer))
  End Sub
End Class
