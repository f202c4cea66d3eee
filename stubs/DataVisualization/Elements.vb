' Stand-in for the chart elements of System.Windows.Forms.DataVisualization (Mono ships only a
' skeleton of that library): series, data points, chart areas with their axes, legends, titles and
' the named collections that hold them, with only the members the program uses. Chart.vb draws them.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Spline
        Column
        Bar
        Area
        SplineArea
        Pie
    End Enum

    Public Enum AxisEnabled
        Auto
        [True]
        [False]
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public Enum TextOrientation
        Auto
        Horizontal
        Rotated90
        Rotated270
        Stacked
    End Enum

    ''' <summary>An element found by its name in the chart's collections.</summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
        Friend Chart As Chart
    End Class

    ''' <summary>
    ''' Elements reachable by position or by name. Two elements with one name are refused, as the
    ''' program expects (a second series with the same year fails to be added).
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Friend ReadOnly Owner As Chart

        Friend Sub New(owner As Chart)
            Me.Owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim Elemento As T = FindByName(name)
                If Elemento Is Nothing Then Throw New ArgumentException("No chart element named '" & name & "'.")
                Return Elemento
            End Get
        End Property

        Public Function FindByName(name As String) As T
            For Each Elemento As T In Me
                If String.Equals(Elemento.Name, name, StringComparison.Ordinal) Then Return Elemento
            Next
            Return Nothing
        End Function

        Public Overloads Function IndexOf(name As String) As Integer
            Dim Elemento As T = FindByName(name)
            If Elemento Is Nothing Then Return -1
            Return IndexOf(Elemento)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If item Is Nothing Then Throw New ArgumentNullException("item")
            If item.Name <> "" AndAlso FindByName(item.Name) IsNot Nothing Then
                Throw New ArgumentException("A chart element named '" & item.Name & "' already exists.")
            End If
            item.Chart = Owner
            MyBase.InsertItem(index, item)
            Owner.Ridisegna()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            item.Chart = Owner
            MyBase.SetItem(index, item)
            Owner.Ridisegna()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Owner.Ridisegna()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Ridisegna()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)

        Friend Sub New(owner As Chart)
            MyBase.New(owner)
        End Sub

        ''' <summary>Adds a new series with this name and gives it back.</summary>
        Public Overloads Function Add(name As String) As Series
            Dim Serie As New Series(name)
            Add(Serie)
            Return Serie
        End Function
    End Class

    Public Class DataPoint
        ''' <summary>X as a number; points added with a text X keep 0 here and the text in AxisLabel.</summary>
        Public Property XValue As Double
        Public Property YValues As Double() = New Double() {0}
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly Serie As Series

        Friend Sub New(serie As Series)
            Me.Serie = serie
        End Sub

        ''' <summary>
        ''' Adds a point: a text X becomes the point's axis label (the points are then placed by
        ''' their order), a number is its X value; the Y values are read as numbers.
        ''' </summary>
        Public Function AddXY(xValue As Object, ParamArray yValue() As Object) As Integer
            Dim Punto As New DataPoint
            If TypeOf xValue Is String Then
                Punto.AxisLabel = CStr(xValue)
            ElseIf TypeOf xValue Is Date Then
                Punto.XValue = CDate(xValue).ToOADate()
                Punto.AxisLabel = CDate(xValue).ToShortDateString()
            ElseIf xValue IsNot Nothing AndAlso Not IsDBNull(xValue) Then
                Punto.XValue = Convert.ToDouble(xValue)
            End If
            If yValue IsNot Nothing AndAlso yValue.Length > 0 Then
                Punto.YValues = yValue.Select(Function(v) If(v Is Nothing OrElse IsDBNull(v), 0.0, Convert.ToDouble(v))).ToArray()
            End If
            Add(Punto)
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            If Serie.Chart IsNot Nothing Then Serie.Chart.Ridisegna()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Serie.Chart IsNot Nothing Then Serie.Chart.Ridisegna()
        End Sub
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub

        ''' <summary>Name of the chart area that shows the series; empty or unknown means the first.</summary>
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        ''' <summary>Empty means a colour of the chart's own list, by the series' position.</summary>
        Public Property Color As Color = Color.Empty
        Public Property Font As Font = New Font("Arial", 8.0!)
        ''' <summary>Text drawn by each point, with keywords #VAL, #VALX, #VALY, #AXISLABEL, #SERIESNAME, #PERCENT, each optionally followed by {format}.</summary>
        Public Property Label As String = ""
        Public Property Legend As String = ""
        Public Property YValuesPerPoint As Integer = 1
        ''' <summary>Angle of the point labels in degrees; 90 writes them upwards.</summary>
        Public Property LabelAngle As Integer
        ''' <summary>Number format of the value labels shown by IsValueShownAsLabel.</summary>
        Public Property LabelFormat As String = ""
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelForeColor As Color = Color.Black
        Public ReadOnly Property Points As DataPointCollection
    End Class

    Public Class LabelStyle
        Public Property Font As Font = New Font("Arial", 8.0!)
        ''' <summary>Number format of the axis labels, e.g. "###,###,##0 €".</summary>
        Public Property Format As String = ""
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class Grid
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class Axis
        Public Property Enabled As AxisEnabled = AxisEnabled.Auto
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelStyle As New LabelStyle
        Public Property TitleFont As Font = New Font("Arial", 8.0!)
        Public Property IntervalAutoMode As IntervalAutoMode = IntervalAutoMode.FixedCount
        Public Property MajorGrid As New Grid
        Public Property LineColor As Color = Color.Black
        Public Property IsLogarithmic As Boolean
        ''' <summary>False puts the first and last points on the plot's edges.</summary>
        Public Property IsMarginVisible As Boolean = True
        ''' <summary>Top of the axis; NaN means worked out from the values.</summary>
        Public Property Maximum As Double = Double.NaN
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
    End Class

    Public Class Legend
        Inherits ChartNamedElement
    End Class

    ''' <summary>Place of an element in percent of the chart (kept; titles are laid out by Docking).</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

    Public Class Title
        Inherits ChartNamedElement

        Public Property Text As String = ""
        Public Property Font As Font = New Font("Arial", 8.0!)
        Public Property ForeColor As Color = Color.Black
        Public Property Docking As Docking = Docking.Top
        Public Property TextOrientation As TextOrientation = TextOrientation.Auto
        Public Property Position As New ElementPosition
    End Class

    ''' <summary>The frame around the chart: its colours are kept, the chart draws a plain border.</summary>
    Public Class BorderSkin
        Public Property BackColor As Color = Color.White
        Public Property BorderColor As Color = Color.Black
    End Class

    ''' <summary>Prints the chart as it is drawn on screen, on one page.</summary>
    Public Class PrintingManager
        Private ReadOnly Grafico As Chart
        Private _documento As System.Drawing.Printing.PrintDocument

        Friend Sub New(chart As Chart)
            Grafico = chart
        End Sub

        Public ReadOnly Property PrintDocument As System.Drawing.Printing.PrintDocument
            Get
                If _documento Is Nothing Then
                    _documento = New System.Drawing.Printing.PrintDocument()
                    AddHandler _documento.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
                                                         e.Graphics.PageUnit = GraphicsUnit.Point
                                                         Dim m = e.MarginBounds
                                                         Grafico.Disegna(e.Graphics, New Rectangle(m.X * 72 \ 100, m.Y * 72 \ 100, m.Width * 72 \ 100, m.Height * 72 \ 100))
                                                         e.HasMorePages = False
                                                     End Sub
                End If
                Return _documento
            End Get
        End Property
    End Class

End Namespace
