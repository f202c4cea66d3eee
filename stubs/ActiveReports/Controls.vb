' Stand-in for the report engine's design objects (report controls, sections, fields, parameters,
' page settings), which can't be had here. Positions and sizes are in inches, as in the designers.
Namespace DataDynamics.ActiveReports

    Public Enum SizeModes
        Clip
        Stretch
        Zoom
    End Enum

    Public Enum LineStyle
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
        Transparent
    End Enum

    Public Enum ShapeType
        Rectangle
        RoundRect
        Ellipse
    End Enum

    Public Enum FieldTypeEnum
        None
        [String]
        Int32
        [Double]
        [Date]
        [Boolean]
    End Enum

    ''' <summary>Base of every control a section holds; keeps the CSS-like style as key/value pairs.</summary>
    Public MustInherit Class ARControl
        Implements System.ComponentModel.ISupportInitialize, IDisposable

        Public Property Name As String = ""
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single = 1.0!
        Public Property Height As Single = 0.2!
        Protected StyleMap As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Property Location As PointF
            Get
                Return New PointF(Left, Top)
            End Get
            Set(value As PointF)
                Left = value.X
                Top = value.Y
            End Set
        End Property

        Public Property Style As String
            Get
                Dim parts As New List(Of String)
                For Each kv In StyleMap
                    parts.Add(kv.Key & ": " & kv.Value)
                Next
                Return String.Join("; ", parts)
            End Get
            Set(value As String)
                StyleMap.Clear()
                If value Is Nothing Then Return
                For Each part In value.Split(";"c)
                    Dim i = part.IndexOf(":"c)
                    If i > 0 Then StyleMap(part.Substring(0, i).Trim()) = part.Substring(i + 1).Trim()
                Next
            End Set
        End Property

        Friend Function StyleValue(key As String) As String
            Dim v As String = Nothing
            If StyleMap.TryGetValue(key, v) Then Return v
            Return Nothing
        End Function

        ''' <summary>Font described by the style (Arial 10pt when the style says nothing).</summary>
        Public Property Font As Font
            Get
                Dim family = If(StyleValue("font-family"), "Arial")
                Dim size As Single = 10
                Dim s = StyleValue("font-size")
                If s IsNot Nothing Then Single.TryParse(s.ToLowerInvariant().Replace("pt", "").Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, size)
                If size <= 0 Then size = 10
                Dim fs = FontStyle.Regular
                If String.Equals(StyleValue("font-weight"), "bold", StringComparison.OrdinalIgnoreCase) Then fs = fs Or FontStyle.Bold
                If String.Equals(StyleValue("font-style"), "italic", StringComparison.OrdinalIgnoreCase) Then fs = fs Or FontStyle.Italic
                If If(StyleValue("text-decoration"), "").ToLowerInvariant().Contains("underline") Then fs = fs Or FontStyle.Underline
                Return New Font(family, size, fs, GraphicsUnit.Point)
            End Get
            Set(value As Font)
                If value Is Nothing Then Return
                StyleMap("font-family") = value.Name
                StyleMap("font-size") = value.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt"
                StyleMap("font-weight") = If(value.Bold, "bold", "normal")
                StyleMap("font-style") = If(value.Italic, "italic", "normal")
                StyleMap("text-decoration") = If(value.Underline, "underline", "none")
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return ParseColor(StyleValue("color"), Color.Black)
            End Get
            Set(value As Color)
                StyleMap("color") = ColorTranslator.ToHtml(value)
            End Set
        End Property

        Friend Shared Function ParseColor(s As String, fallback As Color) As Color
            If String.IsNullOrEmpty(s) Then Return fallback
            Try
                Dim c = ColorTranslator.FromHtml(s.Trim())
                If c.IsEmpty Then Return fallback
                Return c
            Catch
                Return fallback
            End Try
        End Function

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Property Text As String = ""
        Public Property DataField As String = ""
        Public Property CanGrow As Boolean = True
        Public Property OutputFormat As String = ""
        ''' <summary>The value last bound from the data (before formatting).</summary>
        Public Property Value As Object
    End Class

    Public Class Label
        Inherits ARControl
        Public Property Text As String = ""
        Public Property HyperLink As String
    End Class

    Public Class Line
        Inherits ARControl
        Public Property LineColor As Color = Color.Black
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property LineWeight As Single = 1.0!
        Public Property AnchorBottom As Boolean
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
    End Class

    Public Class Picture
        Inherits ARControl
        Public Property Image As Image
        Public Property SizeMode As SizeModes = SizeModes.Clip
        Public Property BackColor As Color = Color.Transparent
        Public Property HyperLink As String
        Private _imageData As IO.Stream

        Public Property ImageData As IO.Stream
            Get
                Return _imageData
            End Get
            Set(value As IO.Stream)
                _imageData = value
                If value IsNot Nothing Then
                    Try
                        Image = Image.FromStream(value)
                    Catch
                    End Try
                End If
            End Set
        End Property

        Public Overrides Sub Dispose()
            If Image IsNot Nothing Then Image.Dispose()
            Image = Nothing
        End Sub
    End Class

    Public Class Shape
        Inherits ARControl
        Public Shadows Property Style As ShapeType = ShapeType.Rectangle
        Public Property RoundingRadius As Single
        Public Property LineColor As Color = Color.Black
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property BackColor As Color = Color.Transparent
    End Class

    Public Class ReportInfo
        Inherits ARControl
        Public Property FormatString As String = "{PageNumber}"
        Public Property CanGrow As Boolean = True
    End Class

    Public Class SubReport
        Inherits ARControl
        Public Property CloseBorder As Boolean
        Public Property Report As ActiveReport
    End Class

    Public Class CrossSectionBox
        Inherits ARControl
        Public Property Bottom As Single
        Public Property Right As Single
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1.0!
        Public Property Radius As Single
    End Class

    Public Class CheckBox
        Inherits ARControl
        Public Property Text As String = ""
        Public Property Checked As Boolean
        Public Property DataField As String = ""
        Public Property CheckAlignment As ContentAlignment = ContentAlignment.MiddleLeft
    End Class

    Public Class RichTextBox
        Inherits ARControl
        Public Property RTF As String = ""
        Public Property AutoReplaceFields As Boolean

        ''' <summary>The plain text of the RTF body (control words and groups such as font tables dropped).</summary>
        Friend Function PlainText() As String
            Dim s = If(RTF, "")
            If Not s.TrimStart().StartsWith("{\rtf") Then Return s
            Dim sb As New Text.StringBuilder
            Dim depth = 0, skipDepth = -1, i = 0
            While i < s.Length
                Dim c = s(i)
                If c = "{"c Then
                    depth += 1
                    i += 1
                    If skipDepth < 0 AndAlso i < s.Length AndAlso (s.Substring(i).StartsWith("\*") OrElse s.Substring(i).StartsWith("\fonttbl") OrElse s.Substring(i).StartsWith("\colortbl") OrElse s.Substring(i).StartsWith("\stylesheet") OrElse s.Substring(i).StartsWith("\info")) Then skipDepth = depth
                ElseIf c = "}"c Then
                    If depth = skipDepth Then skipDepth = -1
                    depth -= 1
                    i += 1
                ElseIf c = "\"c Then
                    i += 1
                    If i >= s.Length Then Exit While
                    Dim n = s(i)
                    If n = "'"c AndAlso i + 2 < s.Length Then
                        Dim b = Convert.ToByte(s.Substring(i + 1, 2), 16)
                        ' A \'hh escape is read as code page 1252 whatever the document's \ansicpg
                        ' says. Bytes below 128 or from 160 up map straight to the same Unicode
                        ' code point, and 128 to 159 go through the 1252 encoding.
                        If skipDepth < 0 Then sb.Append(If(b < 128 OrElse b >= 160, CStr(ChrW(b)), Text.Encoding.GetEncoding(1252).GetString(New Byte() {b})))
                        i += 3
                    ElseIf Char.IsLetter(n) Then
                        Dim j = i
                        While j < s.Length AndAlso Char.IsLetter(s(j))
                            j += 1
                        End While
                        Dim word = s.Substring(i, j - i)
                        While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "-"c)
                            j += 1
                        End While
                        If j < s.Length AndAlso s(j) = " "c Then j += 1
                        If skipDepth < 0 AndAlso (word = "par" OrElse word = "line") Then sb.Append(vbCrLf)
                        If skipDepth < 0 AndAlso word = "tab" Then sb.Append(vbTab)
                        i = j
                    Else
                        If skipDepth < 0 AndAlso (n = "\"c OrElse n = "{"c OrElse n = "}"c) Then sb.Append(n)
                        i += 1
                    End If
                ElseIf c = vbCr OrElse c = vbLf Then
                    i += 1
                Else
                    If skipDepth < 0 Then sb.Append(c)
                    i += 1
                End If
            End While
            ' Trailing spaces and line breaks, such as the one from a final \par, are cut off.
            Return sb.ToString().TrimEnd()
        End Function
    End Class

    Public Class Field
        Public Property Name As String = ""
        Public Property DefaultValue As String
        Public Property Formula As String
        Public Property FieldType As FieldTypeEnum = FieldTypeEnum.None
        Public Property Tag As Object
        Public Property Value As Object
    End Class

    Public Class FieldCollection
        Inherits List(Of Field)
    End Class

    Public Class Parameter
        Public Enum DataType
            [String]
            [Date]
            [Boolean]
        End Enum
        Public Property Key As String = ""
        Public Property Prompt As String
        Public Property PromptUser As Boolean
        Public Property QueryCreated As Boolean
        Public Property DefaultValue As String
        Public Property Tag As Object
        Public Property Type As DataType = DataType.String
        Private _value As Object
        Private _valueSet As Boolean

        Public Property Value As Object
            Get
                If _valueSet Then Return _value
                Return DefaultValue
            End Get
            Set(v As Object)
                _value = v
                _valueSet = True
            End Set
        End Property
    End Class

    Public Class ParameterCollection
        Private ReadOnly items As New List(Of Parameter)

        Default Public ReadOnly Property Item(index As Integer) As Parameter
            Get
                Return items(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As Parameter
            Get
                For Each p In items
                    If String.Equals(p.Key, key, StringComparison.OrdinalIgnoreCase) Then Return p
                Next
                Dim np As New Parameter With {.Key = key}
                items.Add(np)
                Return np
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Sub Add(p As Parameter)
            items.Add(p)
        End Sub

        Public Sub AddRange(ps As Parameter())
            items.AddRange(ps)
        End Sub
    End Class

    Public Class ControlCollection
        Inherits List(Of ARControl)
    End Class

    ''' <summary>A band of the report; Format is raised each time it is laid out.</summary>
    Public MustInherit Class Section
        Public Property Name As String = ""
        Public Property Height As Single = 0.25!
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property KeepTogether As Boolean
        Public Property PrintAtBottom As Boolean
        Public Property ColumnSpacing As Single
        Public Property RepeatToFill As Boolean
        Public Property BackColor As Color = Color.Transparent
        Public ReadOnly Property Controls As New ControlCollection
        Public Event Format As EventHandler

        Friend Sub RaiseFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Inherits List(Of Section)
    End Class

    Public Class Margins
        Public Property Top As Single = 1.0!
        Public Property Bottom As Single = 1.0!
        Public Property Left As Single = 1.0!
        Public Property Right As Single = 1.0!
    End Class

    Public Class PageSettings
        Public Property DefaultPaperSize As Boolean = True
        Public ReadOnly Property Margins As New Margins
        Public Property PaperHeight As Single = 11.0!
        Public Property PaperWidth As Single = 8.5!
        Public Property PaperKind As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.Letter
        Public Property Orientation As Document.PageOrientation = Document.PageOrientation.Default
    End Class

    Public Class StyleSheet
        Inherits List(Of DDCssLib.StyleSheetRule)
    End Class

End Namespace
