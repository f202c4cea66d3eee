' Stand-in for the report engine's report class (ActiveReport): it raises the report's events
' and lays out its sections, row by row, into the pages of its Document.
Imports DataDynamics.ActiveReports.Document

Namespace DataDynamics.ActiveReports

    Public Class ActiveReport
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>An open data reader, a DataTable/DataView/DataSet, or the designer's OleDBDataSource (never opened).</summary>
        Public Property DataSource As Object
        Public Property MasterReport As Boolean = True
        Public Property PrintWidth As Single = 6.5!
        Public Property ScriptLanguage As String = "VB.NET"
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property StyleSheet As New StyleSheet
        Public ReadOnly Property Parameters As New ParameterCollection
        Public ReadOnly Property CalculatedFields As New FieldCollection
        ''' <summary>The page being laid out (1 for the first page).</summary>
        Public Property PageNumber As Integer
        Public ReadOnly Property Document As New Document.Document

        Public Event ReportStart As EventHandler
        Public Event ReportEnd As EventHandler
        Public Event PageStart As EventHandler

        Friend Sub RaiseReportStart()
            RaiseEvent ReportStart(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseReportEnd()
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaisePageStart()
            RaiseEvent PageStart(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Runs the report synchronously; its pages replace those of Document.</summary>
        Public Sub Run()
            Document.Pages.Clear()
            Dim engine As New LayoutEngine(Me)
            engine.RunMaster()
        End Sub
    End Class

    ''' <summary>Lays out one master report (and the subreports it holds) into pages.</summary>
    Friend Class LayoutEngine
        Private ReadOnly master As ActiveReport
        Private page As Page
        Private pageNo As Integer
        Private y As Single
        Private bodyTop As Single
        Private bodyBottom As Single
        Private ReadOnly pageW As Single
        Private ReadOnly pageH As Single
        Private ReadOnly pageHeader As Section
        Private ReadOnly pageFooter As Section
        ''' <summary>The cross-section boxes of each group header being laid out, ended by its group footer.</summary>
        Private ReadOnly crossBoxes As New Stack(Of List(Of PageItem))

        Public Sub New(report As ActiveReport)
            master = report
            Dim ps = report.PageSettings
            pageW = ps.PaperWidth
            pageH = ps.PaperHeight
            If pageW <= 0 Then pageW = 8.5!
            If pageH <= 0 Then pageH = 11.0!
            If ps.Orientation = PageOrientation.Landscape AndAlso pageW < pageH Then
                Dim t = pageW
                pageW = pageH
                pageH = t
            End If
            pageHeader = report.Sections.Find(Function(s) TypeOf s Is PageHeader)
            pageFooter = report.Sections.Find(Function(s) TypeOf s Is PageFooter)
        End Sub

        Public Sub RunMaster()
            master.PageNumber = 0
            master.RaiseReportStart()
            page = Nothing
            RunBody(master, master.PageSettings.Margins.Left)
            If page Is Nothing Then NewPage()
            EndPage()
            Dim count = master.Document.Pages.Count.ToString()
            For Each p In master.Document.Pages
                For Each it In p.Items
                    If it.Text IsNot Nothing AndAlso it.Text.Contains("{PageCount}") Then
                        it.Text = it.Text.Replace("{PageCount}", count)
                        it.Lines = it.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                    End If
                Next
            Next
            master.RaiseReportEnd()
        End Sub

        ''' <summary>A new page; the first one starts with the report header, above the page header.</summary>
        Private Sub NewPage(Optional reportHeader As Section = Nothing)
            pageNo += 1
            master.PageNumber = pageNo
            page = New Page(pageW, pageH)
            master.Document.Pages.Add(page)
            y = master.PageSettings.Margins.Top
            master.RaisePageStart()
            If reportHeader IsNot Nothing AndAlso reportHeader.Visible Then
                Dim items = BuildItems(reportHeader, master.PageSettings.Margins.Left)
                Dim h = Measure(reportHeader, items)
                Place(items, y)
                y += h
            End If
            If pageHeader IsNot Nothing Then
                pageHeader.RaiseFormat()
                If pageHeader.Visible Then
                    Dim items = BuildItems(pageHeader, master.PageSettings.Margins.Left)
                    Dim h = Measure(pageHeader, items)
                    Place(items, y)
                    y += h
                End If
            End If
            bodyTop = y
            bodyBottom = pageH - master.PageSettings.Margins.Bottom
            If pageFooter IsNot Nothing AndAlso pageFooter.Visible Then bodyBottom -= pageFooter.Height
        End Sub

        Private Sub EndPage()
            If pageFooter Is Nothing Then Return
            pageFooter.RaiseFormat()
            If Not pageFooter.Visible Then Return
            Dim items = BuildItems(pageFooter, master.PageSettings.Margins.Left)
            Place(items, pageH - master.PageSettings.Margins.Bottom - pageFooter.Height)
        End Sub

        ''' <summary>Report header, group headers, one Detail per row, group footers, report footer.</summary>
        Private Sub RunBody(r As ActiveReport, xOff As Single)
            ' Each section ahead of the Detail, group headers included, is laid out only once
            ' before all rows in this stub, and each one after it only once after them.
            ' ActiveReports instead prints a group's header and footer again each time the value
            ' of the group's DataField changes.
            Dim before As New List(Of Section), after As New List(Of Section)
            Dim detail As Section = Nothing
            For Each s In r.Sections
                If TypeOf s Is PageHeader OrElse TypeOf s Is PageFooter Then Continue For
                If TypeOf s Is Detail Then
                    detail = s
                ElseIf detail Is Nothing AndAlso Not (TypeOf s Is GroupFooter OrElse TypeOf s Is ReportFooter) Then
                    before.Add(s)
                Else
                    after.Add(s)
                End If
            Next
            Dim ownReader As Boolean
            Dim reader = OpenData(r.DataSource, ownReader)
            Dim ordinals As Dictionary(Of String, Integer) = Nothing
            Dim hasRow As Boolean
            If reader IsNot Nothing AndAlso reader.IsClosed Then
                hasRow = False ' a reader left over from an earlier run has no rows
            ElseIf reader IsNot Nothing Then
                ordinals = ReadOrdinals(reader)
                hasRow = reader.Read()
                If hasRow Then Bind(r, reader, ordinals)
            End If
            For Each s In before
                DoSection(s, xOff)
            Next
            If detail IsNot Nothing Then
                If reader Is Nothing Then
                    DoSection(detail, xOff)
                Else
                    While hasRow
                        DoSection(detail, xOff)
                        hasRow = reader.Read()
                        If hasRow Then Bind(r, reader, ordinals)
                    End While
                End If
            End If
            For Each s In after
                DoSection(s, xOff)
            Next
            If ownReader Then reader.Close()
        End Sub

        Private Shared Function OpenData(ds As Object, ByRef own As Boolean) As IDataReader
            own = False
            If TypeOf ds Is IDataReader Then Return DirectCast(ds, IDataReader)
            own = True
            If TypeOf ds Is DataTable Then Return DirectCast(ds, DataTable).CreateDataReader()
            If TypeOf ds Is DataView Then Return DirectCast(ds, DataView).ToTable().CreateDataReader()
            If TypeOf ds Is DataSet AndAlso DirectCast(ds, DataSet).Tables.Count > 0 Then Return DirectCast(ds, DataSet).Tables(0).CreateDataReader()
            own = False
            Return Nothing
        End Function

        Private Shared Function ReadOrdinals(reader As IDataReader) As Dictionary(Of String, Integer)
            Dim d As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To reader.FieldCount - 1
                Dim n = reader.GetName(i)
                If Not d.ContainsKey(n) Then d(n) = i
            Next
            ' "Table.Column" names of joined tables also answer to the bare column name.
            For i = 0 To reader.FieldCount - 1
                Dim n = reader.GetName(i)
                Dim dot = n.LastIndexOf("."c)
                If dot >= 0 AndAlso Not d.ContainsKey(n.Substring(dot + 1)) Then d(n.Substring(dot + 1)) = i
            Next
            Return d
        End Function

        ''' <summary>Copies the current row into every DataField control and calculated field of the report.</summary>
        Private Shared Sub Bind(r As ActiveReport, reader As IDataReader, ordinals As Dictionary(Of String, Integer))
            Dim ord As Integer
            For Each f In r.CalculatedFields
                If ordinals.TryGetValue(f.Name, ord) Then f.Value = reader.GetValue(ord) Else f.Value = f.DefaultValue
            Next
            For Each s In r.Sections
                For Each c In s.Controls
                    If TypeOf c Is TextBox Then
                        Dim t = DirectCast(c, TextBox)
                        If String.IsNullOrEmpty(t.DataField) Then Continue For
                        Dim v As Object = Nothing
                        If ordinals.TryGetValue(t.DataField, ord) Then
                            v = reader.GetValue(ord)
                        Else
                            Dim f = r.CalculatedFields.Find(Function(x) String.Equals(x.Name, t.DataField, StringComparison.OrdinalIgnoreCase))
                            If f Is Nothing Then Continue For
                            v = f.Value
                        End If
                        ' Only the current row's value is copied into the text box here, so in
                        ' this stub no text box shows a total, count or other summary over a
                        ' group, page or report, unlike ActiveReports, which computes such
                        ' summaries for text boxes set up for them.
                        t.Value = v
                        t.Text = FormatValue(v, t.OutputFormat)
                    ElseIf TypeOf c Is CheckBox Then
                        Dim k = DirectCast(c, CheckBox)
                        If String.IsNullOrEmpty(k.DataField) OrElse Not ordinals.TryGetValue(k.DataField, ord) Then Continue For
                        Dim v = reader.GetValue(ord)
                        Try
                            k.Checked = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
                        Catch
                            k.Checked = False
                        End Try
                    End If
                Next
            Next
        End Sub

        Friend Shared Function FormatValue(v As Object, fmt As String) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If Not String.IsNullOrEmpty(fmt) AndAlso (TypeOf v Is Date OrElse (IsNumeric(v) AndAlso Not TypeOf v Is String)) Then
                Try
                    Return Microsoft.VisualBasic.Format(v, fmt)
                Catch
                End Try
            End If
            If TypeOf v Is Byte() Then Return ""
            Return CStr(v)
        End Function

        ''' <summary>Raises Format, lays the section out (breaking the page when it does not fit), then runs its subreports.</summary>
        Private Sub DoSection(s As Section, xOff As Single)
            s.RaiseFormat()
            If page Is Nothing Then
                ' The master's first section starts the first page; its report header is formatted and printed before the page header.
                NewPage(If(TypeOf s Is ReportHeader, s, Nothing))
                If TypeOf s Is ReportHeader Then Return
            End If
            Dim ending As List(Of PageItem) = Nothing
            If TypeOf s Is GroupHeader Then crossBoxes.Push(New List(Of PageItem))
            If TypeOf s Is GroupFooter AndAlso crossBoxes.Count > 0 Then ending = crossBoxes.Pop()
            If Not s.Visible Then Return
            Dim items = BuildItems(s, xOff)
            Dim h = Measure(s, items)
            ' A section that does not fit moves whole to a new page in this stub, unless the page
            ' body is still empty. ActiveReports splits a section across pages unless the
            ' section's KeepTogether is set.
            If y + h > bodyBottom + 0.001 AndAlso y > bodyTop + 0.001 Then
                EndPage()
                NewPage()
            End If
            If s.PrintAtBottom AndAlso (TypeOf s Is GroupFooter OrElse TypeOf s Is ReportFooter) AndAlso bodyBottom - h > y Then y = bodyBottom - h
            Dim top = y
            Place(items, top)
            If TypeOf s Is GroupHeader Then crossBoxes.Peek().AddRange(items.Where(Function(it) it.CrossBottom >= 0))
            ' A cross-section box runs from its group header down to its Bottom in the group footer, when both are on this page.
            If ending IsNot Nothing Then
                For Each it In ending.Where(Function(b) page.Items.Contains(b))
                    it.H = top + it.CrossBottom - it.Y
                Next
            End If
            y = top + h
            ' Subreports run at their place in the section, one under the other; the section ends below them.
            Dim subs = s.Controls.OfType(Of SubReport)().Where(Function(x) x.Visible AndAlso x.Report IsNot Nothing).OrderBy(Function(x) x.Top).ToList()
            If subs.Count = 0 Then Return
            Dim sectionPage = page, shift = 0!
            For Each sr In subs
                Dim startY = If(page Is sectionPage, top + sr.Top + shift, y)
                y = startY
                Dim r = sr.Report
                r.PageNumber = pageNo
                r.RaiseReportStart()
                RunBody(r, xOff + sr.Left)
                r.RaiseReportEnd()
                If page Is sectionPage Then shift = Math.Max(shift, y - (top + sr.Top + sr.Height))
            Next
            If page Is sectionPage Then y = Math.Max(y, top + h + shift)
        End Sub

        ''' <summary>Section height: grown to fit growing text boxes, shrunk to the visible controls when CanShrink.</summary>
        Private Shared Function Measure(s As Section, items As List(Of PageItem)) As Single
            Dim bottom As Single = 0
            For Each it In items
                bottom = Math.Max(bottom, it.Y + If(it.Kind = PageItemKind.Line, 0, it.H))
            Next
            Dim h = s.Height
            If s.CanGrow AndAlso bottom > h Then h = bottom
            If s.CanShrink AndAlso bottom < h Then h = bottom
            Return h
        End Function

        Private Sub Place(items As List(Of PageItem), top As Single)
            For Each it In items
                it.Y += top
                If it.Kind = PageItemKind.Line Then it.Y2 += top
                If it.Text IsNot Nothing AndAlso it.Text.Contains("{PageNumber}") Then
                    it.Text = it.Text.Replace("{PageNumber}", pageNo.ToString())
                    it.Lines = it.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                End If
                page.Items.Add(it)
            Next
        End Sub

        ''' <summary>The drawable items of a section's visible controls, with Y relative to the section's top.</summary>
        Private Shared Function BuildItems(s As Section, xOff As Single) As List(Of PageItem)
            Dim list As New List(Of PageItem)
            For Each c In s.Controls
                If Not c.Visible Then Continue For
                Dim x = xOff + c.Left
                If TypeOf c Is TextBox Then
                    Dim t = DirectCast(c, TextBox)
                    list.Add(TextItem(c, x, t.Text, t.CanGrow))
                ElseIf TypeOf c Is Label Then
                    list.Add(TextItem(c, x, DirectCast(c, Label).Text, False))
                ElseIf TypeOf c Is ReportInfo Then
                    Dim ri = DirectCast(c, ReportInfo)
                    Dim txt = If(ri.FormatString, "").Replace("{RunDateTime}", Now.ToString())
                    list.Add(TextItem(c, x, txt, ri.CanGrow))
                ElseIf TypeOf c Is RichTextBox Then
                    list.Add(TextItem(c, x, DirectCast(c, RichTextBox).PlainText(), True))
                ElseIf TypeOf c Is CheckBox Then
                    Dim k = DirectCast(c, CheckBox)
                    Dim box = Math.Min(0.13!, c.Height)
                    list.Add(New PageItem With {.Kind = PageItemKind.Rect, .X = x, .Y = c.Top + (c.Height - box) / 2, .W = box, .H = box, .LineColor = Color.Black, .LineWidth = 0.75!})
                    If k.Checked Then
                        list.Add(New PageItem With {.Kind = PageItemKind.Line, .X = x, .Y = c.Top + (c.Height - box) / 2, .X2 = x + box, .Y2 = c.Top + (c.Height + box) / 2, .LineColor = Color.Black, .LineWidth = 0.75!})
                        list.Add(New PageItem With {.Kind = PageItemKind.Line, .X = x, .Y = c.Top + (c.Height + box) / 2, .X2 = x + box, .Y2 = c.Top + (c.Height - box) / 2, .LineColor = Color.Black, .LineWidth = 0.75!})
                    End If
                    If Not String.IsNullOrEmpty(k.Text) Then
                        Dim ti = TextItem(c, x + box + 0.05!, k.Text, False)
                        ti.W = Math.Max(0.1!, c.Width - box - 0.05!)
                        list.Add(ti)
                    End If
                ElseIf TypeOf c Is Line Then
                    Dim l = DirectCast(c, Line)
                    If l.LineStyle <> LineStyle.Transparent Then
                        list.Add(New PageItem With {.Kind = PageItemKind.Line, .X = xOff + l.X1, .Y = l.Y1, .X2 = xOff + l.X2, .Y2 = l.Y2, .LineColor = l.LineColor, .LineWidth = l.LineWeight, .Dashed = l.LineStyle})
                    End If
                ElseIf TypeOf c Is Shape Then
                    Dim sh = DirectCast(c, Shape)
                    list.Add(New PageItem With {.Kind = PageItemKind.Rect, .X = x, .Y = c.Top, .W = c.Width, .H = c.Height, .LineColor = If(sh.LineStyle = LineStyle.Transparent, Color.Empty, sh.LineColor), .FillColor = sh.BackColor, .LineWidth = 1, .Dashed = sh.LineStyle})
                ElseIf TypeOf c Is CrossSectionBox Then
                    Dim cb = DirectCast(c, CrossSectionBox)
                    Dim w = If(cb.Right > cb.Left, cb.Right - cb.Left, c.Width)
                    Dim h = If(cb.Bottom > cb.Top, cb.Bottom - cb.Top, Math.Max(0, s.Height - c.Top))
                    list.Add(New PageItem With {.Kind = PageItemKind.Rect, .X = x, .Y = c.Top, .W = w, .H = h, .LineColor = cb.LineColor, .LineWidth = cb.LineWeight, .CrossBottom = cb.Bottom})
                ElseIf TypeOf c Is Picture Then
                    Dim p = DirectCast(c, Picture)
                    If p.BackColor.A > 0 Then list.Add(New PageItem With {.Kind = PageItemKind.Rect, .X = x, .Y = c.Top, .W = c.Width, .H = c.Height, .FillColor = p.BackColor})
                    If p.Image IsNot Nothing Then
                        Dim copy As Image = Nothing
                        Try
                            copy = New Bitmap(p.Image) ' the report disposes its pictures in ReportEnd
                        Catch
                        End Try
                        If copy IsNot Nothing Then list.Add(New PageItem With {.Kind = PageItemKind.Image, .X = x, .Y = c.Top, .W = c.Width, .H = c.Height, .Image = copy, .Stretch = p.SizeMode = SizeModes.Stretch, .Zoom = p.SizeMode = SizeModes.Zoom})
                    End If
                End If
            Next
            Return list
        End Function

        ''' <summary>A text item, word-wrapped to the control's width; a growing one takes the height its lines need.</summary>
        Private Shared Function TextItem(c As ARControl, x As Single, text As String, canGrow As Boolean) As PageItem
            Dim f = c.Font
            Dim it As New PageItem With {.Kind = PageItemKind.Text, .X = x, .Y = c.Top, .W = c.Width, .H = c.Height,
                .FontName = f.Name, .FontSize = f.SizeInPoints, .Bold = f.Bold, .Italic = f.Italic, .Color = c.ForeColor, .Text = If(text, ""),
                .Mono = f.Name.IndexOf("Courier", StringComparison.OrdinalIgnoreCase) >= 0 OrElse f.Name.IndexOf("Mono", StringComparison.OrdinalIgnoreCase) >= 0}
            f.Dispose()
            Select Case If(c.StyleValue("text-align"), "").ToLowerInvariant()
                Case "right" : it.Align = StringAlignment.Far
                Case "center" : it.Align = StringAlignment.Center
            End Select
            Dim back = c.StyleValue("background-color")
            If back IsNot Nothing Then it.FillColor = ARControl.ParseColor(back, Color.Empty)
            If it.Text.Contains("{PageNumber}") OrElse it.Text.Contains("{PageCount}") Then
                it.Lines = it.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                Return it
            End If
            Dim lines = TextMetrics.Wrap(it.Text, it.W, it.FontSize, it.Bold, it.Mono)
            Dim lineH = it.FontSize * 1.2! / 72
            If canGrow Then
                it.H = Math.Max(it.H, lines.Count * lineH)
            Else
                Dim fit = Math.Max(1, CInt(Math.Floor((it.H + 0.01) / lineH)))
                If lines.Count > fit Then lines.RemoveRange(fit, lines.Count - fit)
            End If
            it.Lines = lines.ToArray()
            Return it
        End Function
    End Class

End Namespace
