' Asks whether to save pending changes and returns True when the caller may go on, either after a
' save that sets RegistrazioneCompletata or when the user declines.
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Web.Mail
Imports System.Net.Mail
Imports Ionic.Zip
Imports ActiveReports
Imports zxing


Partial Public Class F_E_SchedaArticolo
    Inherits System.Windows.Forms.Form

    Public Function VerificaModificato() As Boolean

        Select Case MsgBox("Salvare le modifiche apportate?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)

            Case MsgBoxResult.Yes

                ' The flag stays True only while Salva_Click runs, then is reset.
                NoMSGConfermaOperazione = True
                Call Salva_Click("", AcceptButton)
                NoMSGConfermaOperazione = False

                If RegistrazioneCompletata = True Then

                    VerificaModificato = True
                Else

                    VerificaModificato = False
                End If

            Case MsgBoxResult.No

                VerificaModificato = True

            ' Cancel assigns nothing, so the function returns the Boolean default False.
            Case MsgBoxResult.Cancel

        End Select

    End Function
End Class
