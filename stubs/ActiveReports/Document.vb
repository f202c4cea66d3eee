' Stand-in for the report engine's document, viewer, PDF export, data-source and style-sheet
' classes: pages of laid-out items (in inches) that can be shown, printed, or written as a PDF file.
Imports System.Drawing.Printing

Namespace DataDynamics.ActiveReports.Document

    Public Enum PageOrientation
        [Default]
        Portrait
        Landscape
    End Enum

    Friend Enum PageItemKind
        Text
        Line
        Rect
        Image
    End Enum

    ''' <summary>One thing drawn on a page; coordinates in inches from the page's top-left corner.</summary>
    Friend Class PageItem
        Public Kind As PageItemKind
        Public X, Y, W, H, X2, Y2 As Single
        Public Text As String
        Public Lines As String()
        Public FontName As String = "Arial"
        Public FontSize As Single = 10
        Public Bold, Italic As Boolean
        ''' <summary>A fixed-pitch face (Courier New, or the monospaced font that stands for it here): every character as wide as the others.</summary>
        Public Mono As Boolean
        Public Color As Color = Color.Black
        Public Align As StringAlignment = StringAlignment.Near
        Public FillColor As Color = Color.Empty
        Public LineColor As Color = Color.Empty
        Public LineWidth As Single = 1
        Public Dashed As LineStyle = LineStyle.Solid
        Public Image As Image
        Public Stretch, Zoom As Boolean
        ''' <summary>A cross-section box's Bottom, inside the group footer that ends it (-1 for any other item).</summary>
        Public CrossBottom As Single = -1
    End Class

    Public Class Page
        Friend ReadOnly Items As New List(Of PageItem)
        ''' <summary>Paper size in inches.</summary>
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single

        Friend Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

        ''' <summary>Draws the page with its top-left corner at (ox, oy) pixels, at ppi pixels per inch.</summary>
        Friend Sub Draw(g As Graphics, ox As Single, oy As Single, ppi As Single)
            For Each it In Items
                Dim x = ox + it.X * ppi, y = oy + it.Y * ppi, w = it.W * ppi, h = it.H * ppi
                Select Case it.Kind
                    Case PageItemKind.Text
                        If it.FillColor.A > 0 Then Using b As New SolidBrush(it.FillColor) : g.FillRectangle(b, x, y, w, h) : End Using
                        Dim style = If(it.Bold, FontStyle.Bold, FontStyle.Regular) Or If(it.Italic, FontStyle.Italic, FontStyle.Regular)
                        Dim lineH = it.FontSize * 1.2! / 72 * ppi
                        Using f As New Font(it.FontName, Math.Max(1, it.FontSize * ppi / 72), style, GraphicsUnit.Pixel), b As New SolidBrush(it.Color), sf As New StringFormat(StringFormatFlags.NoWrap)
                            sf.Alignment = it.Align
                            For i = 0 To If(it.Lines, {}).Length - 1
                                g.DrawString(it.Lines(i), f, b, New RectangleF(x, y + i * lineH, Math.Max(w, 1), lineH * 1.5!), sf)
                            Next
                        End Using
                    Case PageItemKind.Line
                        Using p As New Pen(it.LineColor, Math.Max(1, it.LineWidth * ppi / 72))
                            If it.Dashed = LineStyle.Dash Then p.DashStyle = Drawing2D.DashStyle.Dash
                            If it.Dashed = LineStyle.Dot Then p.DashStyle = Drawing2D.DashStyle.Dot
                            g.DrawLine(p, x, y, ox + it.X2 * ppi, oy + it.Y2 * ppi)
                        End Using
                    Case PageItemKind.Rect
                        If it.FillColor.A > 0 Then Using b As New SolidBrush(it.FillColor) : g.FillRectangle(b, x, y, w, h) : End Using
                        If it.LineColor.A > 0 Then Using p As New Pen(it.LineColor, Math.Max(1, it.LineWidth * ppi / 72)) : g.DrawRectangle(p, x, y, w, h) : End Using
                    Case PageItemKind.Image
                        Dim r = ImageRect(it, it.Image.Width, it.Image.Height)
                        g.DrawImage(it.Image, ox + r.X * ppi, oy + r.Y * ppi, r.Width * ppi, r.Height * ppi)
                End Select
            Next
        End Sub

        ''' <summary>Where an image goes inside its box (inches): stretched, zoomed keeping its shape, or at 96 dpi clipped.</summary>
        Friend Shared Function ImageRect(it As PageItem, pxW As Integer, pxH As Integer) As RectangleF
            If it.Stretch Then Return New RectangleF(it.X, it.Y, it.W, it.H)
            If it.Zoom Then
                Dim k = Math.Min(it.W / Math.Max(1, pxW), it.H / Math.Max(1, pxH))
                Return New RectangleF(it.X + (it.W - pxW * k) / 2, it.Y + (it.H - pxH * k) / 2, pxW * k, pxH * k)
            End If
            Return New RectangleF(it.X, it.Y, Math.Min(it.W, pxW / 96.0!), Math.Min(it.H, pxH / 96.0!))
        End Function
    End Class

    Public Class PagesCollection
        Inherits List(Of Page)
    End Class

    Public Class Printer
        Public Property PrinterSettings As New PrinterSettings
    End Class

    Public Class Document
        Public ReadOnly Property Pages As New PagesCollection
        Public ReadOnly Property Printer As New Printer
        Public Property Name As String = "Report"

        ''' <summary>Prints after asking through the print dialog.</summary>
        Public Sub Print()
            Print(True, True)
        End Sub

        ''' <summary>Prints every page through System.Drawing.Printing on Printer.PrinterSettings (printer, copies).</summary>
        Public Sub Print(showPrintDialog As Boolean, showPrintProgressDialog As Boolean)
            If Pages.Count = 0 Then Return
            Using pd As New PrintDocument
                pd.DocumentName = Name
                pd.PrinterSettings = Printer.PrinterSettings
                pd.PrinterSettings.MinimumPage = 1
                pd.PrinterSettings.MaximumPage = Pages.Count
                If showPrintDialog Then
                    Using dlg As New System.Windows.Forms.PrintDialog
                        dlg.Document = pd
                        dlg.AllowSomePages = True
                        dlg.UseEXDialog = True
                        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return
                    End Using
                End If
                If Not showPrintProgressDialog Then pd.PrintController = New StandardPrintController
                Dim first = 0, last = Pages.Count - 1
                If pd.PrinterSettings.PrintRange = PrintRange.SomePages Then
                    first = Math.Max(0, pd.PrinterSettings.FromPage - 1)
                    last = Math.Min(last, pd.PrinterSettings.ToPage - 1)
                End If
                Dim index = first
                AddHandler pd.QueryPageSettings, Sub(s, e) e.PageSettings.Landscape = Pages(index).Width > Pages(index).Height
                AddHandler pd.PrintPage,
                    Sub(s, e)
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        ' Tenths of a point: text laid out in whole points rounds each letter's advance to a point.
                        e.Graphics.Transform = New Drawing2D.Matrix(0.1!, 0, 0, 0.1!, 0, 0)
                        Dim dpi = 720.0!
                        Pages(index).Draw(e.Graphics, -e.PageSettings.HardMarginX / 100 * dpi, -e.PageSettings.HardMarginY / 100 * dpi, dpi)
                        index += 1
                        e.HasMorePages = index <= last
                    End Sub
                pd.Print()
            End Using
        End Sub
    End Class

    ''' <summary>Helvetica/Arial advance widths (per 1000 em), used to wrap and align text; Courier's are all 600.</summary>
    Friend Module TextMetrics
        Private ReadOnly Widths As Integer() = {
            278, 278, 355, 556, 556, 889, 667, 191, 333, 333, 389, 584, 278, 333, 278, 278,
            556, 556, 556, 556, 556, 556, 556, 556, 556, 556, 278, 278, 584, 584, 584, 556,
            1015, 667, 667, 722, 722, 667, 611, 778, 722, 278, 500, 667, 556, 833, 722, 778,
            667, 778, 722, 667, 611, 722, 667, 944, 667, 667, 611, 278, 278, 278, 469, 556,
            333, 556, 556, 500, 556, 556, 278, 556, 556, 222, 222, 500, 222, 833, 556, 556,
            556, 556, 333, 500, 278, 556, 500, 722, 500, 500, 500, 334, 260, 334, 584}

        Public Function CharWidth(c As Char) As Integer
            Dim n = AscW(c)
            If n >= 32 AndAlso n <= 126 Then Return Widths(n - 32)
            If "ìíîïÌÍÎÏ".IndexOf(c) >= 0 Then Return 278
            If c = vbTab Then Return 1112
            Return 556
        End Function

        ''' <summary>Width of a string in inches.</summary>
        Public Function TextWidth(s As String, size As Single, bold As Boolean, Optional mono As Boolean = False) As Single
            If mono Then Return s.Length * 0.6! * size / 72
            Dim t = 0
            For Each c In s
                t += CharWidth(c)
            Next
            Return t / 1000.0! * size / 72 * If(bold, 1.06!, 1.0!)
        End Function

        ''' <summary>Splits the text on its line breaks and wraps each line at word boundaries to the width (fixed-pitch text at the width's character count).</summary>
        Public Function Wrap(text As String, width As Single, size As Single, bold As Boolean, Optional mono As Boolean = False) As List(Of String)
            Dim result As New List(Of String)
            For Each para In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(vbLf(0))
                If width <= 0 OrElse TextWidth(para, size, bold, mono) <= width + 0.01 Then
                    result.Add(para)
                    Continue For
                End If
                If mono Then
                    ' A fixed-pitch box is a grid of characters: a wider line goes on at the box's width, spaces and all, so padded columns stay under their captions.
                    Dim perLine = Math.Max(1, CInt(Math.Floor((width + 0.01) / TextWidth(" ", size, bold, True))))
                    For i = 0 To para.Length - 1 Step perLine
                        result.Add(para.Substring(i, Math.Min(perLine, para.Length - i)))
                    Next
                    Continue For
                End If
                Dim line = ""
                For Each word In para.Split(" "c)
                    Dim candidate = If(line = "", word, line & " " & word)
                    If line <> "" AndAlso TextWidth(candidate, size, bold, mono) > width + 0.01 Then
                        result.Add(line)
                        line = word
                    Else
                        line = candidate
                    End If
                Next
                result.Add(line)
            Next
            Return result
        End Function
    End Module

End Namespace

Namespace DataDynamics.ActiveReports.DataSources
    ''' <summary>The designer's data source description; it is never opened (reports set DataSource to a reader).</summary>
    Public Class OleDBDataSource
        Public Property ConnectionString As String = ""
        Public Property SQL As String = ""
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Viewer
    Public Class Tool
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>
    ''' Its 24 tools only carry Visible, and this viewer never draws them, whereas the ActiveReports
    ''' viewer shows a working toolbar whose tools these flags hide.
    ''' </summary>
    Public Class Toolbar
        Public ReadOnly Property Tools As New List(Of Tool)
        Public Sub New()
            For i = 0 To 23
                Tools.Add(New Tool)
            Next
        End Sub
    End Class

    ''' <summary>Shows the document's pages one under the other, fitted to the control's width, with scrolling.</summary>
    Public Class Viewer
        Inherits System.Windows.Forms.ScrollableControl
        Private _document As Document.Document
        Public ReadOnly Property Toolbar As New Toolbar
        Private Const Gap As Single = 0.25!

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = SystemColors.ControlDark
        End Sub

        Public Property Document As Document.Document
            Get
                Return _document
            End Get
            Set(value As Document.Document)
                _document = value
                UpdateScroll()
                Invalidate()
            End Set
        End Property

        Private Function PixelsPerInch() As Single
            If _document Is Nothing OrElse _document.Pages.Count = 0 Then Return 96
            Dim w = _document.Pages.Max(Function(p) p.Width) + 2 * Gap
            Return Math.Max(20, Math.Min(144, (ClientSize.Width - 20) / w))
        End Function

        Private Sub UpdateScroll()
            If _document Is Nothing Then
                AutoScrollMinSize = Size.Empty
                Return
            End If
            Dim ppi = PixelsPerInch()
            Dim h = Gap
            For Each p In _document.Pages
                h += p.Height + Gap
            Next
            AutoScrollMinSize = New Size(CInt((_document.Pages.Select(Function(p) p.Width).DefaultIfEmpty(8.5!).Max() + 2 * Gap) * ppi), CInt(h * ppi))
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
            MyBase.OnPaint(e)
            If _document Is Nothing Then Return
            Dim ppi = PixelsPerInch()
            Dim top = Gap * ppi + AutoScrollPosition.Y
            For Each p In _document.Pages
                Dim left = Gap * ppi + AutoScrollPosition.X
                Dim w = p.Width * ppi, h = p.Height * ppi
                If top + h >= 0 AndAlso top <= ClientSize.Height Then
                    e.Graphics.FillRectangle(Brushes.White, left, top, w, h)
                    e.Graphics.DrawRectangle(Pens.Black, left, top, w, h)
                    p.Draw(e.Graphics, left, top, ppi)
                End If
                top += h + Gap * ppi
            Next
        End Sub
    End Class
End Namespace

Namespace DataDynamics.ActiveReports.Export.Pdf
    ''' <summary>Writes a document as a PDF 1.4 file: Helvetica or Courier (WinAnsi) text, lines and boxes, uncompressed.</summary>
    Public Class PdfExport
        ''' <summary>
        ''' Unlike the ActiveReports PDF export, which embeds the report's TrueType fonts and its
        ''' pictures, this writes every text item in standard Helvetica or Courier. The face is
        ''' chosen only by bold, italic and Mono, and FontName is ignored.
        ''' </summary>
        Public Sub Export(document As Document.Document, filePath As String)
            Dim objects As New List(Of Byte())
            Dim n = document.Pages.Count
            Dim kids As New Text.StringBuilder
            For i = 0 To n - 1
                kids.Append(11 + 2 * i).Append(" 0 R ")
            Next
            objects.Add(Ascii("<< /Type /Catalog /Pages 2 0 R >>"))
            objects.Add(Ascii("<< /Type /Pages /Kids [" & kids.ToString() & "] /Count " & n & " >>"))
            For Each f In {"Helvetica", "Helvetica-Bold", "Helvetica-Oblique", "Helvetica-BoldOblique", "Courier", "Courier-Bold", "Courier-Oblique", "Courier-BoldOblique"}
                objects.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /" & f & " /Encoding /WinAnsiEncoding >>"))
            Next
            For i = 0 To n - 1
                Dim p = document.Pages(i)
                Dim content = PageContent(p)
                objects.Add(Ascii("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & Num(p.Width * 72) & " " & Num(p.Height * 72) & "] /Resources << /Font << /F1 3 0 R /F2 4 0 R /F3 5 0 R /F4 6 0 R /F5 7 0 R /F6 8 0 R /F7 9 0 R /F8 10 0 R >> >> /Contents " & (12 + 2 * i) & " 0 R >>"))
                objects.Add(Ascii("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream"))
            Next
            Using ms As New IO.MemoryStream
                Dim write = Sub(s As String)
                                Dim b = Ascii(s)
                                ms.Write(b, 0, b.Length)
                            End Sub
                write("%PDF-1.4" & vbLf)
                ms.Write(New Byte() {&H25, &HE2, &HE3, &HCF, &HD3, &HA}, 0, 6)
                Dim offsets As New List(Of Long)
                For i = 0 To objects.Count - 1
                    offsets.Add(ms.Position)
                    write((i + 1) & " 0 obj" & vbLf)
                    ms.Write(objects(i), 0, objects(i).Length)
                    write(vbLf & "endobj" & vbLf)
                Next
                Dim xref = ms.Position
                write("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                write("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
                IO.File.WriteAllBytes(filePath, ms.ToArray())
            End Using
        End Sub

        Private Shared Function PageContent(p As Document.Page) As String
            Dim sb As New Text.StringBuilder
            Dim hPt = p.Height * 72
            For Each it In p.Items
                Dim x = it.X * 72, y = hPt - it.Y * 72, w = it.W * 72, h = it.H * 72
                Select Case it.Kind
                    Case Document.PageItemKind.Text
                        If it.FillColor.A > 0 Then sb.Append(Rgb(it.FillColor, "rg")).Append(Num(x) & " " & Num(y - h) & " " & Num(w) & " " & Num(h) & " re f" & vbLf)
                        Dim font = "/F" & (If(it.Bold, If(it.Italic, 4, 2), If(it.Italic, 3, 1)) + If(it.Mono, 4, 0))
                        Dim lineH = it.FontSize * 1.2!
                        For i = 0 To If(it.Lines, {}).Length - 1
                            Dim line = it.Lines(i)
                            If line = "" Then Continue For
                            Dim tw = Document.TextMetrics.TextWidth(line, it.FontSize, it.Bold, it.Mono) * 72
                            Dim tx = x
                            If it.Align = StringAlignment.Far Then tx = x + w - tw
                            If it.Align = StringAlignment.Center Then tx = x + (w - tw) / 2
                            Dim baseline = y - i * lineH - it.FontSize * 1.0!
                            sb.Append("BT " & Rgb(it.Color, "rg") & font & " " & Num(it.FontSize) & " Tf " & Num(tx) & " " & Num(baseline) & " Td (" & Escape(line) & ") Tj ET" & vbLf)
                        Next
                    Case Document.PageItemKind.Line
                        sb.Append(Dash(it.Dashed) & Rgb(it.LineColor, "RG") & Num(it.LineWidth) & " w " & Num(x) & " " & Num(y) & " m " & Num(it.X2 * 72) & " " & Num(hPt - it.Y2 * 72) & " l S [] 0 d" & vbLf)
                    Case Document.PageItemKind.Rect
                        If it.FillColor.A > 0 Then sb.Append(Rgb(it.FillColor, "rg") & Num(x) & " " & Num(y - h) & " " & Num(w) & " " & Num(h) & " re f" & vbLf)
                        If it.LineColor.A > 0 Then sb.Append(Dash(it.Dashed) & Rgb(it.LineColor, "RG") & Num(it.LineWidth) & " w " & Num(x) & " " & Num(y - h) & " " & Num(w) & " " & Num(h) & " re S [] 0 d" & vbLf)
                    Case Document.PageItemKind.Image
                        ' Images are left out of the PDF (text, lines and boxes only).
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Dash(s As LineStyle) As String
            If s = LineStyle.Dash Then Return "[4 2] 0 d "
            If s = LineStyle.Dot Then Return "[1 2] 0 d "
            Return ""
        End Function

        Private Shared Function Rgb(c As Color, op As String) As String
            Return Num(c.R / 255.0!) & " " & Num(c.G / 255.0!) & " " & Num(c.B / 255.0!) & " " & op & " "
        End Function

        Private Shared Function Num(v As Single) As String
            Return Math.Round(v, 3).ToString("0.###", Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Ascii(s As String) As Byte()
            Return Text.Encoding.ASCII.GetBytes(s)
        End Function

        ''' <summary>Code points 0x80-0x9F of Windows-1252 (0 = unused).</summary>
        Private Shared ReadOnly Win1252High As Integer() = {&H20AC, 0, &H201A, &H192, &H201E, &H2026, &H2020, &H2021, &H2C6, &H2030, &H160, &H2039, &H152, 0, &H17D, 0,
            0, &H2018, &H2019, &H201C, &H201D, &H2022, &H2013, &H2014, &H2DC, &H2122, &H161, &H203A, &H153, 0, &H17E, &H178}

        ''' <summary>A PDF string body in WinAnsi: ( ) \ escaped, bytes above 126 as octal escapes.</summary>
        Private Shared Function Escape(s As String) As String
            Dim sb As New Text.StringBuilder
            For Each ch In s
                Dim c = AscW(ch)
                Dim b As Integer
                If c >= 32 AndAlso c <= 126 Then
                    If ch = "("c OrElse ch = ")"c OrElse ch = "\"c Then sb.Append("\"c)
                    sb.Append(ch)
                    Continue For
                ElseIf c >= 160 AndAlso c <= 255 Then
                    b = c
                ElseIf c = 9 Then
                    b = 32
                Else
                    b = Array.IndexOf(Win1252High, c)
                    b = If(b >= 0, &H80 + b, AscW("?"c))
                End If
                If b < 127 Then sb.Append(ChrW(b)) Else sb.Append("\" & Convert.ToString(b, 8))
            Next
            Return sb.ToString()
        End Function
    End Class
End Namespace

Namespace DDCssLib
    Public Class StyleSheetRule
        Public Property Name As String
        Public Property Css As String
        Public Property Parent As String
        Public Sub New(css As String, name As String)
            Me.Css = css
            Me.Name = name
        End Sub
        Public Sub New(css As String, name As String, parent As String)
            Me.New(css, name)
            Me.Parent = parent
        End Sub
    End Class
End Namespace
