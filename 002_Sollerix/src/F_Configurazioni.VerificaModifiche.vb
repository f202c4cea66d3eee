' Asks the user whether to save pending configuration changes and returns True only when the
' caller may proceed, either because saving succeeded or because the user declined to save.
Imports System.Data.OleDb
Imports Sollerix.My.Resources
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Web
Imports System.Drawing.Imaging

Partial Public Class F_Configurazioni
    Inherits System.Windows.Forms.Form

    Function VerificaModificato() As Boolean

        Select Case MsgBox("Salvare le modifiche apportate?", (MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question))
            Case MsgBoxResult.Yes
                ' Runs the save handler directly, then reads RegistrazioneCompletata to see
                ' whether the save succeeded.
                SalvaConfigurazione_Click("", AcceptButton)
                If RegistrazioneCompletata Then

                    Return True
                Else
                    Return False
                End If

            Case MsgBoxResult.No
                Return True
            ' Cancel has no Return, so the function yields the Boolean default False, the same as
            ' a failed save.
            Case MsgBoxResult.Cancel

        End Select
    End Function

End Class
