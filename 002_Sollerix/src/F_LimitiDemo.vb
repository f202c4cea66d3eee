''' <summary>
''' Lists what the program refuses while no licence is active (g_Attivato = False).
''' </summary>
Public Class F_LimitiDemo
    Inherits F_FinestraTesto

    Public Sub New()
        MyBase.New()
        Me.Name = "F_LimitiDemo"
        Me.Text = "Sollerix    -    Limiti versione DEMO"
    End Sub

    Private Sub F_LimitiDemo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form keeps its default icon unless g_IconaFormImposta is True.
        If g_IconaFormImposta = True Then : Me.Icon = g_IconaForm : End If
        ' The number of documents in the first item is read from F_Documenti.NumColPrezzoTotale
        ' each time the form loads.
        Testo.Text = "La versione DEMO ha le seguenti limitazioni:" & vbCrLf & vbCrLf &
                     "- stampa, PDF ed invio e-mail disponibili solo per i primi " & F_Documenti.NumColPrezzoTotale & " documenti creati;" & vbCrLf &
                     "- non è possibile impostare la password dell'amministratore;" & vbCrLf &
                     "- fatturazione elettronica, ordini NSO, contatore FE e visualizzatori XML non disponibili;" & vbCrLf &
                     "- calendario, stampa etichette ed esportazioni in modalità limitata;" & vbCrLf &
                     "- assistenza telefonica non disponibile." & vbCrLf & vbCrLf &
                     "Per rimuovere le limitazioni attivare una licenza."
        ' With a licence active, the full list still shows, preceded by a line saying no
        ' limitation applies.
        If g_Attivato = True Then Testo.Text = "Licenza attiva: nessuna limitazione." & vbCrLf & vbCrLf & Testo.Text
        ' Clears any selection left after the text is assigned, so no part of it appears
        ' highlighted.
        Testo.SelectionLength = 0
    End Sub

End Class
