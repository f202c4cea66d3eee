' Stand-in for System.Windows.Forms.PrintPreviewDialog as .NET has it. Mono's print button (the first
' of its tool bar, tagged 0) only writes "do print here" on the console, and its preview leaves the
' document's print controller a preview one; .NET's button prints the previewed document on its
' printer. The program's New PrintPreviewDialog finds this class first (it lies in the root
' namespace): its print button prints the document.

Public Class PrintPreviewDialog
    Inherits System.Windows.Forms.PrintPreviewDialog

    Public Sub New()
        For Each Barra In Controls.OfType(Of ToolBar)()
            AddHandler Barra.ButtonClick, Sub(s, e)
                                              If Not Equals(e.Button.Tag, 0) Then Exit Sub
                                              Dim Anteprima = Document.PrintController
                                              Document.PrintController = New Printing.StandardPrintController
                                              Document.Print()
                                              Document.PrintController = Anteprima
                                          End Sub
        Next
    End Sub
End Class
