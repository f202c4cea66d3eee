''' <summary>
''' Terms and conditions of use (Aiuto menu). The text is read from ContrattoLicenza.txt in the
''' program's folder when that file is there.
''' </summary>
Public Class F_ContrattoLicenza
    Inherits F_FinestraTesto

    ''' <summary>
    ''' Sets the text area to 600 by 400 through DimensioniTesto and sets the window's name and
    ''' title.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        DimensioniTesto(600, 400)
        Me.Name = "F_ContrattoLicenza"
        Me.Text = "Sollerix    -    Termini e condizioni"
    End Sub

    Private Sub F_ContrattoLicenza_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The shared form icon is applied only when g_IconaFormImposta is set.
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        ' The file is looked for in the folder of the running program.
        Dim FileContratto As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "ContrattoLicenza.txt")
        If System.IO.File.Exists(FileContratto) Then
            ' When the file exists, its whole content replaces the built-in text.
            Testo.Text = System.IO.File.ReadAllText(FileContratto)
        Else
            Testo.Text = "Contratto di licenza d'uso del programma Sollerix" & vbCrLf & vbCrLf &
                         "Il programma è concesso in licenza d'uso, non venduto. Senza un codice di licenza attivo il programma funziona in versione DEMO, con le limitazioni indicate in ""Limiti versione DEMO""." & vbCrLf & vbCrLf &
                         "L'utente è responsabile dei dati inseriti e della loro conservazione: si raccomanda di eseguire regolarmente il backup degli archivi." & vbCrLf & vbCrLf &
                         "Il programma è fornito ""così com'è"", senza garanzie di alcun tipo, esplicite o implicite."
        End If
        ' Clears any selection, so the text does not open highlighted.
        Testo.SelectionLength = 0
    End Sub

End Class
