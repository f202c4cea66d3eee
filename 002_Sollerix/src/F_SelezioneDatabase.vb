' Designer half of a Windows Forms form: the constructor builds its controls through
' InitializeComponent, and Dispose releases the component container before the base form.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class F_SelezioneDatabase
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private FormPrimoAvvioAperto As Boolean


    Public PasswordInseritaCorrettamente As Boolean

    Private PaginaCaricata As Boolean

    Private NomeDBLocaleUltimoAccesso As String

    Private TestConnessioneTMP As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit dispose, not on the finalizer path,
            ' and may be Nothing if no components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form is disposed even if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
