''' <summary>
''' Welcome window that the main window shows once through TimerFormBenvenuto.
''' </summary>
Public Class F_Benvenuto
    Inherits F_FinestraTesto

    ''' <summary>
    ''' MyBase.New runs the F_FinestraTesto constructor first, so the Name and caption set after it
    ''' are the ones the window keeps.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Name = "F_Benvenuto"
        Me.Text = "Sollerix    -    Benvenuto"
    End Sub

    Private Sub F_Benvenuto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        ' The text is built on each load, so the version shown is whatever g_Versione holds when
        ' the window opens.
        Testo.Text = "Benvenuto in Sollerix " & g_Versione & "." & vbCrLf & vbCrLf &
                     "Per iniziare:" & vbCrLf &
                     "- inserire i dati dell'azienda in Opzioni > Configurazioni;" & vbCrLf &
                     "- controllare le tabelle (aliquote Iva, pagamenti, documenti) in Opzioni > Tabelle;" & vbCrLf &
                     "- creare clienti ed articoli, oppure importarli da un foglio Excel (Opzioni > Utility > Importazione);" & vbCrLf &
                     "- creare il primo documento dal menu Documenti."
        ' With no selection, the welcome text is not shown highlighted once it has been assigned.
        Testo.SelectionLength = 0
    End Sub

End Class
