' Stand-in for System.Drawing.Printing.PrintDocument as .NET prints it. Mono's printer graphics place
' and size text in points whatever the page unit, while lines and boxes follow it, and they hand every
' page the same Graphics. On paper each page is drawn in points scaled to hundredths of an inch (the
' display unit), set afresh for every page; a preview is drawn as it was. GetHeight(Graphics) reads such
' a page in points, so the drawings take the screen's GetHeight(). The program's New PrintDocument finds
' this class first (it lies in the root namespace).

Public Class PrintDocument
    Inherits Printing.PrintDocument

    Protected Overrides Sub OnPrintPage(e As Printing.PrintPageEventArgs)
        If Not PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        End If
        MyBase.OnPrintPage(e)
    End Sub
End Class
