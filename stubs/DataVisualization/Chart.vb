' Stand-in for the Chart control of System.Windows.Forms.DataVisualization (Mono ships only a
' skeleton of it): a Control that draws its titles, legend and series plainly with System.Drawing:
' columns, horizontal bars, lines, splines, areas and pies, on a value axis with a grid.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private InInizializzazione As Boolean

        ''' <summary>Colours of the series (or pie slices) that have none of their own.</summary>
        Private Shared ReadOnly Tavolozza As Color() = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.Firebrick,
            Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.IndianRed, Color.SlateGray, Color.OliveDrab}

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Series = New SeriesCollection(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            Printing = New PrintingManager(Me)
        End Sub

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)
        Public ReadOnly Property Printing As PrintingManager
        Public ReadOnly Property BorderSkin As New BorderSkin
        ''' <summary>Colour of the line around the chart; empty draws none.</summary>
        Public Property BorderlineColor As Color = Color.Empty

        ''' <summary>
        ''' The axes' ranges are worked out from the values at every drawing, so nothing automatic is
        ''' kept between two drawings: the chart is just drawn again.
        ''' </summary>
        Public Sub ResetAutoValues()
            Ridisegna()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            InInizializzazione = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            InInizializzazione = False
            Ridisegna()
        End Sub

        Friend Sub Ridisegna()
            If Not InInizializzazione Then Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Disegna(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws the whole chart in the rectangle (the screen or a printed page).</summary>
        Friend Sub Disegna(g As Graphics, Riquadro As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using Sfondo As New SolidBrush(BackColor)
                g.FillRectangle(Sfondo, Riquadro)
            End Using
            If Not BorderlineColor.IsEmpty Then
                Using Penna As New Pen(BorderlineColor)
                    g.DrawRectangle(Penna, Riquadro.X, Riquadro.Y, Riquadro.Width - 1, Riquadro.Height - 1)
                End Using
            End If
            Dim Resto As Rectangle = Rectangle.Inflate(Riquadro, -4, -4)

            ' Titles take their band of the side they are docked to.
            For Each Titolo As Title In Titles
                If Titolo.Text = "" Then Continue For
                Dim Misura As SizeF = g.MeasureString(Titolo.Text, Titolo.Font)
                Dim Alto As Integer = CInt(Math.Ceiling(Misura.Height)) + 4
                Using Pennello As New SolidBrush(Titolo.ForeColor), Formato As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Select Case Titolo.Docking
                        Case Docking.Top
                            g.DrawString(Titolo.Text, Titolo.Font, Pennello, New RectangleF(Resto.X, Resto.Y, Resto.Width, Alto), Formato)
                            Resto = New Rectangle(Resto.X, Resto.Y + Alto, Resto.Width, Resto.Height - Alto)
                        Case Docking.Bottom
                            g.DrawString(Titolo.Text, Titolo.Font, Pennello, New RectangleF(Resto.X, Resto.Bottom - Alto, Resto.Width, Alto), Formato)
                            Resto = New Rectangle(Resto.X, Resto.Y, Resto.Width, Resto.Height - Alto)
                        Case Docking.Left, Docking.Right
                            Dim X As Integer = If(Titolo.Docking = Docking.Left, Resto.X, Resto.Right - Alto)
                            Dim Stato = g.Save()
                            g.TranslateTransform(X + Alto / 2.0F, Resto.Y + Resto.Height / 2.0F)
                            g.RotateTransform(If(Titolo.TextOrientation = TextOrientation.Rotated90 OrElse Titolo.Docking = Docking.Right, 90, 270))
                            g.DrawString(Titolo.Text, Titolo.Font, Pennello, New RectangleF(-Resto.Height / 2.0F, -Alto / 2.0F, Resto.Height, Alto), Formato)
                            g.Restore(Stato)
                            If Titolo.Docking = Docking.Left Then
                                Resto = New Rectangle(Resto.X + Alto, Resto.Y, Resto.Width - Alto, Resto.Height)
                            Else
                                Resto = New Rectangle(Resto.X, Resto.Y, Resto.Width - Alto, Resto.Height)
                            End If
                    End Select
                End Using
            Next

            ' The legend lists the series (or the slices of a pie) on the right.
            If Legends.Count > 0 Then Resto = DisegnaLegenda(g, Resto)

            If ChartAreas.Count = 0 OrElse Resto.Width < 20 OrElse Resto.Height < 20 Then Exit Sub
            ' Several areas share the height in equal bands.
            Dim AltezzaArea As Integer = Resto.Height \ ChartAreas.Count
            For Indice As Integer = 0 To ChartAreas.Count - 1
                Dim Area As ChartArea = ChartAreas(Indice)
                Dim SerieArea As List(Of Series) = Series.Cast(Of Series)().Where(Function(s) AreaDellaSerie(s) Is Area).ToList()
                DisegnaArea(g, Area, SerieArea, New Rectangle(Resto.X, Resto.Y + Indice * AltezzaArea, Resto.Width, AltezzaArea))
            Next
        End Sub

        Private Function AreaDellaSerie(s As Series) As ChartArea
            Dim Area As ChartArea = ChartAreas.FindByName(s.ChartArea)
            If Area Is Nothing Then Area = ChartAreas(0)
            Return Area
        End Function

        Private Function ColoreSerie(s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Return Tavolozza(Math.Max(0, Series.IndexOf(s)) Mod Tavolozza.Length)
        End Function

        Private Function DisegnaLegenda(g As Graphics, Resto As Rectangle) As Rectangle
            Dim Voci As New List(Of KeyValuePair(Of String, Color))
            For Each s As Series In Series
                If s.ChartType = SeriesChartType.Pie Then
                    For i As Integer = 0 To s.Points.Count - 1
                        Voci.Add(New KeyValuePair(Of String, Color)(s.Points(i).AxisLabel, Tavolozza(i Mod Tavolozza.Length)))
                    Next
                Else
                    Voci.Add(New KeyValuePair(Of String, Color)(s.Name, ColoreSerie(s)))
                End If
            Next
            If Voci.Count = 0 Then Return Resto
            Dim Carattere As Font = Font
            Dim Larga As Integer = CInt(Voci.Max(Function(v) g.MeasureString(v.Key, Carattere).Width)) + 30
            Dim Riga As Integer = Carattere.Height + 4
            Dim X As Integer = Resto.Right - Larga
            Dim Y As Integer = Resto.Y + 10
            For Each Voce In Voci
                Using Pennello As New SolidBrush(Voce.Value)
                    g.FillRectangle(Pennello, X + 4, Y + 3, 14, Riga - 8)
                End Using
                g.DrawString(Voce.Key, Carattere, Brushes.Black, X + 22, Y)
                Y += Riga
            Next
            Return New Rectangle(Resto.X, Resto.Y, Resto.Width - Larga, Resto.Height)
        End Function

        Private Sub DisegnaArea(g As Graphics, Area As ChartArea, SerieArea As List(Of Series), Riquadro As Rectangle)
            If SerieArea.Count = 0 Then Exit Sub
            Dim Torta As Series = SerieArea.FirstOrDefault(Function(s) s.ChartType = SeriesChartType.Pie)
            If Torta IsNot Nothing Then
                DisegnaTorta(g, Torta, Riquadro)
                Exit Sub
            End If
            Dim Orizzontale As Boolean = SerieArea.All(Function(s) s.ChartType = SeriesChartType.Bar)

            ' Categories are the points' positions; their names come from the first series that has one.
            Dim Categorie As Integer = SerieArea.Max(Function(s) s.Points.Count)
            Dim Etichette(Math.Max(Categorie, 1) - 1) As String
            For i As Integer = 0 To Categorie - 1
                For Each s As Series In SerieArea
                    If i < s.Points.Count Then
                        Etichette(i) = If(s.Points(i).AxisLabel <> "", s.Points(i).AxisLabel, s.Points(i).XValue.ToString("G"))
                        If s.Points(i).AxisLabel <> "" Then Exit For
                    End If
                Next
            Next

            ' Value range: always includes zero, up to the axis maximum when one is set.
            Dim Valori As IEnumerable(Of Double) = SerieArea.SelectMany(Function(s) s.Points.Select(Function(p) p.YValues(0)))
            Dim Minimo As Double = Math.Min(0, If(Valori.Any(), Valori.Min(), 0))
            Dim Massimo As Double = Math.Max(0, If(Valori.Any(), Valori.Max(), 0))
            ' For an area made only of Bar series, this stub takes the value grid, the value label
            ' font, colour and format from AxisX, and the category ones from AxisY. The range
            ' maximum and whether value labels show still come from AxisY. The library keeps the
            ' values on AxisY for bars too and only draws that axis horizontally.
            Dim AsseValori As Axis = If(Orizzontale, Area.AxisX, Area.AxisY)
            Dim AsseCategorie As Axis = If(Orizzontale, Area.AxisY, Area.AxisX)
            If Not Double.IsNaN(Area.AxisY.Maximum) AndAlso Area.AxisY.Maximum > Minimo Then Massimo = Area.AxisY.Maximum
            If Massimo <= Minimo Then Massimo = Minimo + 1
            Dim Passo As Double = PassoTondo((Massimo - Minimo) / 5)
            Minimo = Math.Floor(Minimo / Passo) * Passo
            If Double.IsNaN(Area.AxisY.Maximum) Then Massimo = Math.Ceiling(Massimo / Passo) * Passo

            ' Room for the value labels and the category labels.
            Dim ConValori As Boolean = Area.AxisY.Enabled <> AxisEnabled.False
            Dim TestiValori As New List(Of Double)
            Dim v As Double = Minimo
            Do While v <= Massimo + Passo / 1000
                TestiValori.Add(v)
                v += Passo
            Loop
            Dim CarValori As Font = AsseValori.LabelStyle.Font
            Dim CarCategorie As Font = AsseCategorie.LabelStyle.Font
            Dim LargoValori As Integer = 0
            If ConValori Then LargoValori = CInt(TestiValori.Max(Function(t) g.MeasureString(TestoAsse(t, AsseValori), CarValori).Width)) + 6
            Dim LargoCategorie As Integer = 0
            If Orizzontale Then LargoCategorie = CInt(Etichette.Max(Function(t) g.MeasureString(If(t, ""), CarCategorie).Width)) + 6
            Dim Grafico As Rectangle
            If Orizzontale Then
                Grafico = New Rectangle(Riquadro.X + LargoCategorie, Riquadro.Y + 8, Riquadro.Width - LargoCategorie - 12,
                                        Riquadro.Height - 16 - If(ConValori, CarValori.Height + 4, 0))
            Else
                Grafico = New Rectangle(Riquadro.X + LargoValori + 4, Riquadro.Y + 8, Riquadro.Width - LargoValori - 16,
                                        Riquadro.Height - 16 - CarCategorie.Height - 4)
            End If
            If Grafico.Width < 10 OrElse Grafico.Height < 10 Then Exit Sub

            ' Position of a value along the value axis, and of a category along the other.
            Dim Lunghezza As Integer = If(Orizzontale, Grafico.Width, Grafico.Height)
            Dim PosValore = Function(y As Double) As Single
                                Dim f As Double = (y - Minimo) / (Massimo - Minimo)
                                If Orizzontale Then Return CSng(Grafico.Left + f * Lunghezza)
                                Return CSng(Grafico.Bottom - f * Lunghezza)
                            End Function
            Dim ConColonne As Boolean = SerieArea.Any(Function(s) s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar)
            Dim AiBordi As Boolean = Not ConColonne AndAlso Not AsseCategorie.IsMarginVisible AndAlso Categorie > 1
            Dim LunghezzaCategorie As Integer = If(Orizzontale, Grafico.Height, Grafico.Width)
            Dim Fetta As Single = CSng(LunghezzaCategorie / Math.Max(Categorie, 1))
            Dim PosCategoria = Function(i As Integer) As Single
                                   Dim d As Single = If(AiBordi, CSng(i * LunghezzaCategorie / (Categorie - 1)), Fetta * (i + 0.5F))
                                   Return If(Orizzontale, Grafico.Top + d, Grafico.Left + d)
                               End Function

            ' Grid and value labels.
            Using PennaGriglia As New Pen(AsseValori.MajorGrid.LineColor), PennelloValori As New SolidBrush(AsseValori.LabelStyle.ForeColor)
                For Each t As Double In TestiValori
                    Dim p As Single = PosValore(t)
                    If Orizzontale Then
                        g.DrawLine(PennaGriglia, p, Grafico.Top, p, Grafico.Bottom)
                        If ConValori Then
                            Dim Testo As String = TestoAsse(t, AsseValori)
                            g.DrawString(Testo, CarValori, PennelloValori, p - g.MeasureString(Testo, CarValori).Width / 2, Grafico.Bottom + 4)
                        End If
                    Else
                        g.DrawLine(PennaGriglia, Grafico.Left, p, Grafico.Right, p)
                        If ConValori Then
                            Dim Testo As String = TestoAsse(t, AsseValori)
                            Dim Misura As SizeF = g.MeasureString(Testo, CarValori)
                            g.DrawString(Testo, CarValori, PennelloValori, Grafico.Left - Misura.Width - 4, p - Misura.Height / 2)
                        End If
                    End If
                Next
            End Using
            Using PennaGriglia As New Pen(AsseCategorie.MajorGrid.LineColor), PennelloCategorie As New SolidBrush(AsseCategorie.LabelStyle.ForeColor)
                For i As Integer = 0 To Categorie - 1
                    Dim p As Single = PosCategoria(i)
                    Dim Testo As String = If(Etichette(i), "")
                    Dim Misura As SizeF = g.MeasureString(Testo, CarCategorie)
                    If Orizzontale Then
                        g.DrawString(Testo, CarCategorie, PennelloCategorie, Grafico.Left - Misura.Width - 4, p - Misura.Height / 2)
                    Else
                        g.DrawLine(PennaGriglia, p, Grafico.Top, p, Grafico.Bottom)
                        g.DrawString(Testo, CarCategorie, PennelloCategorie, p - Misura.Width / 2, Grafico.Bottom + 3)
                    End If
                Next
            End Using

            ' The series, in their order: later ones are drawn over the earlier ones.
            Dim Base As Single = PosValore(0)
            Dim Colonne As List(Of Series) = SerieArea.Where(Function(s) s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar).ToList()
            Dim Etichettature As New List(Of Action)
            For Each s As Series In SerieArea
                Dim Colore As Color = ColoreSerie(s)
                Dim Punti As New List(Of PointF)
                For i As Integer = 0 To s.Points.Count - 1
                    If Orizzontale Then
                        Punti.Add(New PointF(PosValore(s.Points(i).YValues(0)), PosCategoria(i)))
                    Else
                        Punti.Add(New PointF(PosCategoria(i), PosValore(s.Points(i).YValues(0))))
                    End If
                Next
                ' Only column, bar, area, spline area, line, spline and point series get shapes
                ' here. Other types that the library draws, such as stacked columns or doughnuts,
                ' draw nothing in this stub, though their labels are still written at the
                ' positions computed above.
                Select Case s.ChartType
                    Case SeriesChartType.Column, SeriesChartType.Bar
                        ' Columns of one category stand side by side in 80% of its width.
                        Dim Larghezza As Single = Fetta * 0.8F / Colonne.Count
                        Dim Scarto As Single = -Fetta * 0.4F + Colonne.IndexOf(s) * Larghezza
                        Using Pennello As New SolidBrush(Colore)
                            For Each Punto As PointF In Punti
                                Dim Rett As RectangleF
                                If Orizzontale Then
                                    Rett = RectangleF.FromLTRB(Math.Min(Base, Punto.X), Punto.Y + Scarto, Math.Max(Base, Punto.X), Punto.Y + Scarto + Larghezza)
                                Else
                                    Rett = RectangleF.FromLTRB(Punto.X + Scarto, Math.Min(Base, Punto.Y), Punto.X + Scarto + Larghezza, Math.Max(Base, Punto.Y))
                                End If
                                g.FillRectangle(Pennello, Rett)
                            Next
                        End Using
                        For i As Integer = 0 To Punti.Count - 1
                            Punti(i) = If(Orizzontale, New PointF(Punti(i).X, Punti(i).Y + Scarto + Larghezza / 2), New PointF(Punti(i).X + Scarto + Larghezza / 2, Punti(i).Y))
                        Next
                    Case SeriesChartType.Area, SeriesChartType.SplineArea
                        If Punti.Count > 1 Then
                            Using Percorso As New GraphicsPath(), Pennello As New SolidBrush(Colore)
                                If s.ChartType = SeriesChartType.SplineArea Then Percorso.AddCurve(Punti.ToArray(), 0.5F) Else Percorso.AddLines(Punti.ToArray())
                                Percorso.AddLine(Punti.Last().X, Punti.Last().Y, Punti.Last().X, Base)
                                Percorso.AddLine(Punti.Last().X, Base, Punti(0).X, Base)
                                Percorso.CloseFigure()
                                g.FillPath(Pennello, Percorso)
                            End Using
                        End If
                    Case SeriesChartType.Line, SeriesChartType.Spline
                        If Punti.Count > 1 Then
                            Using Penna As New Pen(Colore, 2)
                                If s.ChartType = SeriesChartType.Spline Then g.DrawCurve(Penna, Punti.ToArray(), 0.5F) Else g.DrawLines(Penna, Punti.ToArray())
                            End Using
                        End If
                    Case SeriesChartType.Point
                        Using Pennello As New SolidBrush(Colore)
                            For Each Punto As PointF In Punti
                                g.FillEllipse(Pennello, Punto.X - 4, Punto.Y - 4, 8, 8)
                            Next
                        End Using
                End Select
                ' Labels go over every series, so they are drawn last.
                Dim Serie As Series = s
                Dim Posizioni As List(Of PointF) = Punti
                Etichettature.Add(Sub() DisegnaEtichette(g, Serie, Posizioni, Orizzontale, Riquadro))
            Next
            For Each Etichettatura As Action In Etichettature
                Etichettatura()
            Next

            ' The axis lines.
            Using PennaX As New Pen(Area.AxisX.LineColor), PennaY As New Pen(Area.AxisY.LineColor)
                If Orizzontale Then
                    g.DrawLine(PennaX, Base, Grafico.Top, Base, Grafico.Bottom)
                    g.DrawLine(PennaY, Grafico.Left, Grafico.Bottom, Grafico.Right, Grafico.Bottom)
                Else
                    g.DrawLine(PennaX, Grafico.Left, Base, Grafico.Right, Base)
                    g.DrawLine(PennaY, Grafico.Left, Grafico.Top, Grafico.Left, Grafico.Bottom)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' The texts of a series' points next to them; an angle of 90 writes them upwards, or
        ''' downwards where they would leave the area's top.
        ''' </summary>
        Private Sub DisegnaEtichette(g As Graphics, s As Series, Punti As List(Of PointF), Orizzontale As Boolean, Limite As Rectangle)
            If s.Label = "" AndAlso Not s.IsValueShownAsLabel Then Exit Sub
            Using Pennello As New SolidBrush(s.LabelForeColor)
                For i As Integer = 0 To Math.Min(Punti.Count, s.Points.Count) - 1
                    Dim Testo As String = TestoEtichetta(s, s.Points(i))
                    If Testo = "" Then Continue For
                    Dim Misura As SizeF = g.MeasureString(Testo, s.Font)
                    Dim Stato = g.Save()
                    g.TranslateTransform(Punti(i).X, Punti(i).Y)
                    If Orizzontale Then
                        g.DrawString(Testo, s.Font, Pennello, 4, -Misura.Height / 2)
                    ElseIf s.LabelAngle <> 0 Then
                        g.RotateTransform(-s.LabelAngle)
                        Dim Fuori As Boolean = Punti(i).Y - 4 - Misura.Width < Limite.Top
                        g.DrawString(Testo, s.Font, Pennello, If(Fuori, -Misura.Width - 4, 4), -Misura.Height / 2)
                    Else
                        Dim Fuori As Boolean = Punti(i).Y - 2 - Misura.Height < Limite.Top
                        g.DrawString(Testo, s.Font, Pennello, -Misura.Width / 2, If(Fuori, 2, -Misura.Height - 2))
                    End If
                    g.Restore(Stato)
                Next
            End Using
        End Sub

        Private Sub DisegnaTorta(g As Graphics, s As Series, Riquadro As Rectangle)
            Dim Totale As Double = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
            If Totale = 0 Then Exit Sub
            Dim Lato As Integer = Math.Min(Riquadro.Width, Riquadro.Height) - 40
            If Lato < 10 Then Exit Sub
            Dim Cerchio As New Rectangle(Riquadro.X + (Riquadro.Width - Lato) \ 2, Riquadro.Y + (Riquadro.Height - Lato) \ 2, Lato, Lato)
            Dim Inizio As Single = -90
            For i As Integer = 0 To s.Points.Count - 1
                Dim Ampiezza As Single = CSng(360 * Math.Abs(s.Points(i).YValues(0)) / Totale)
                Using Pennello As New SolidBrush(Tavolozza(i Mod Tavolozza.Length))
                    g.FillPie(Pennello, Cerchio, Inizio, Ampiezza)
                End Using
                g.DrawPie(Pens.White, Cerchio, Inizio, Ampiezza)
                Dim Testo As String = If(s.Label <> "" OrElse s.IsValueShownAsLabel, TestoEtichetta(s, s.Points(i)), "")
                If Testo <> "" Then
                    Dim Angolo As Double = (Inizio + Ampiezza / 2) * Math.PI / 180
                    Dim Misura As SizeF = g.MeasureString(Testo, s.Font)
                    Dim Cx As Single = CSng(Cerchio.X + Lato / 2 + Math.Cos(Angolo) * Lato / 3)
                    Dim Cy As Single = CSng(Cerchio.Y + Lato / 2 + Math.Sin(Angolo) * Lato / 3)
                    Using PennelloTesto As New SolidBrush(s.LabelForeColor)
                        g.DrawString(Testo, s.Font, PennelloTesto, Cx - Misura.Width / 2, Cy - Misura.Height / 2)
                    End Using
                End If
                Inizio += Ampiezza
            Next
        End Sub

        ''' <summary>
        ''' The text of a point: the series' Label with its keywords replaced, e.g. "#VAL{N2}" gives
        ''' "1.234,50"; with no Label, the value in LabelFormat.
        ''' </summary>
        Friend Shared Function TestoEtichetta(s As Series, p As DataPoint) As String
            If s.Label = "" Then Return p.YValues(0).ToString(If(s.LabelFormat = "", "G", s.LabelFormat))
            Dim Totale As Double = s.Points.Sum(Function(q) Math.Abs(q.YValues(0)))
            ' Only these six keywords are replaced in this stub. Other keywords of the library,
            ' such as #TOTAL or #INDEX, stay in the text as written, whereas the library replaces
            ' them.
            Return System.Text.RegularExpressions.Regex.Replace(s.Label, "#(VALX|VALY|VAL|AXISLABEL|SERIESNAME|PERCENT)(\{([^}]*)\})?",
                Function(m)
                    Dim Formato As String = m.Groups(3).Value
                    Select Case m.Groups(1).Value
                        Case "VALX"
                            If p.AxisLabel <> "" Then Return p.AxisLabel
                            Return p.XValue.ToString(If(Formato = "", "G", Formato))
                        Case "AXISLABEL" : Return p.AxisLabel
                        Case "SERIESNAME" : Return s.Name
                        Case "PERCENT"
                            Return If(Totale = 0, 0, Math.Abs(p.YValues(0)) / Totale).ToString(If(Formato = "", "P2", Formato))
                        Case Else : Return p.YValues(0).ToString(If(Formato = "", "G", Formato))
                    End Select
                End Function)
        End Function

        Private Shared Function TestoAsse(Valore As Double, Asse As Axis) As String
            If Asse.LabelStyle.Format <> "" Then Return Valore.ToString(Asse.LabelStyle.Format)
            Return Valore.ToString("#,##0.##")
        End Function

        ''' <summary>A round step (1, 2 or 5 times a power of ten) at least as large as the given one.</summary>
        Private Shared Function PassoTondo(Grezzo As Double) As Double
            If Grezzo <= 0 OrElse Double.IsNaN(Grezzo) OrElse Double.IsInfinity(Grezzo) Then Return 1
            Dim Potenza As Double = Math.Pow(10, Math.Floor(Math.Log10(Grezzo)))
            For Each Fattore As Double In {1, 2, 5, 10}
                If Fattore * Potenza >= Grezzo Then Return Fattore * Potenza
            Next
            Return 10 * Potenza
        End Function

    End Class

End Namespace
