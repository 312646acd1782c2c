' Stand-in for System.Windows.Forms.DataVisualization.Charting: Mono's assembly of that name is an
' empty shell (adding a ChartArea or Series throws NotImplementedException), and a chart renderer is
' not rebuilt here. This keeps the series, points and settings the program gives it, with only the
' members the program calls, and draws each series as lines over its chart's axes.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        FastPoint = 1
        Bubble = 2
        Line = 3
        Spline = 4
        StepLine = 5
        FastLine = 6
        Bar = 7
        Column = 10
        Area = 13
        Pie = 17
        Doughnut = 18
    End Enum

    Public Enum ChartColorPalette
        None = 0
        Bright = 1
        Grayscale = 2
        Excel = 3
    End Enum

    Public Enum Docking
        Top = 0
        Right = 1
        Bottom = 2
        Left = 3
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        DashDot = 2
        DashDotDot = 3
        Dot = 4
        Solid = 5
    End Enum

    Public Enum AxisType
        Primary = 0
        Secondary = 1
    End Enum

    Public Enum TextOrientation
        Auto = 0
        Horizontal = 1
        Rotated90 = 2
        Rotated270 = 3
        Stacked = 4
        Rotated = 5
    End Enum

    ''' <summary>A collection whose items are also found by name.</summary>
    Public Class NamedCollection(Of T As {ChartNamedElement, New})
        Inherits Collection(Of T)
        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found = FindByName(name)
                If found Is Nothing Then Throw New ArgumentException("No element named " & name)
                Return found
            End Get
        End Property

        Public Overloads Function Add(name As String) As T
            Dim element As New T With {.Name = name}
            Add(element)
            Return element
        End Function

        Public Function FindByName(name As String) As T
            Return Me.FirstOrDefault(Function(x) x.Name = name)
        End Function

        Public Overloads Function IndexOf(name As String) As Integer
            Dim found = FindByName(name)
            Return If(found Is Nothing, -1, IndexOf(found))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Series As New NamedCollection(Of Series) With {.Owner = Me}
        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea) With {.Owner = Me}
        Public ReadOnly Property Legends As New NamedCollection(Of Legend) With {.Owner = Me}
        Public ReadOnly Property Titles As New NamedCollection(Of Title) With {.Owner = Me}
        ''' <summary>
        ''' Palette is stored, but OnPaint never reads it. A series without its own Color always
        ''' takes BrightColors by its index in Series. The library instead colours series by the
        ''' chosen palette, whose default is BrightPastel.
        ''' </summary>
        Public Property Palette As ChartColorPalette = ChartColorPalette.Bright

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Shared ReadOnly BrightColors As Color() = {Color.Green, Color.Blue, Color.Purple, Color.Lime, Color.Fuchsia, Color.Teal, Color.Yellow, Color.Gray, Color.Aqua, Color.Navy, Color.Red, Color.Maroon}

        ''' <summary>Draws every chart area with the series that belong to it, as lines over the axes' range.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim areas = ChartAreas.ToList()
            If areas.Count = 0 Then Return
            Dim g = e.Graphics
            Dim top = 0
            ' Legends are never drawn here. Titles ignore Alignment and Docking: each is written
            ' at the left edge, one font height below the last. The library places them by Docking
            ' and Alignment.
            For Each t In Titles
                g.DrawString(If(t.Text = "", t.Name, t.Text), If(t.Font, Font), Brushes.Black, 4, top)
                top += Font.Height
            Next
            Dim height = (ClientSize.Height - top) \ areas.Count
            For a = 0 To areas.Count - 1
                Dim box As New Rectangle(40, top + a * height + 4, Math.Max(1, ClientSize.Width - 50), Math.Max(1, height - 24))
                g.DrawRectangle(Pens.Black, box)
                Dim area = areas(a)
                Dim mine = Series.Where(Function(s) s.ChartArea = area.Name OrElse (s.ChartArea = "" AndAlso a = 0)).ToList()
                For Each secondary In {False, True}
                    Dim onAxis = mine.Where(Function(s) (s.YAxisType = AxisType.Secondary) = secondary).ToList()
                    Dim pts = onAxis.SelectMany(Function(s) s.Points).Where(Function(p) p.YValues.Length > 0).ToList()
                    If pts.Count = 0 Then Continue For
                    Dim yAxis = If(secondary, area.AxisY2, area.AxisY)
                    Dim xMin = If(Double.IsNaN(area.AxisX.Minimum), pts.Min(Function(p) p.XValue), area.AxisX.Minimum)
                    Dim xMax = If(Double.IsNaN(area.AxisX.Maximum), pts.Max(Function(p) p.XValue), area.AxisX.Maximum)
                    Dim yMin = If(Double.IsNaN(yAxis.Minimum), pts.Min(Function(p) p.YValues(0)), yAxis.Minimum)
                    Dim yMax = If(Double.IsNaN(yAxis.Maximum), pts.Max(Function(p) p.YValues(0)), yAxis.Maximum)
                    If xMax = xMin Then xMax = xMin + 1
                    If yMax = yMin Then yMax = yMin + 1
                    Dim labelX = If(secondary, box.Right + 2, 0)
                    g.DrawString(yMax.ToString("G4"), Font, Brushes.Black, labelX, box.Top)
                    g.DrawString(yMin.ToString("G4"), Font, Brushes.Black, labelX, box.Bottom - Font.Height)
                    g.DrawString(xMin.ToString("G4"), Font, Brushes.Black, box.Left, box.Bottom)
                    g.DrawString(xMax.ToString("G4"), Font, Brushes.Black, box.Right - 40, box.Bottom)
                    For Each s In onAxis
                        Dim c = If(s.Color.IsEmpty, BrightColors(Series.IndexOf(s) Mod BrightColors.Length), s.Color)
                        Using pen As New Pen(c, Math.Max(1, s.BorderWidth))
                            ' Only Dash changes the pen. Dot, DashDot and DashDotDot are drawn
                            ' solid in this stub, while the library draws each of those styles.
                            If s.BorderDashStyle = ChartDashStyle.Dash Then pen.DashStyle = Drawing2D.DashStyle.Dash
                            Dim line = s.Points.Where(Function(p) p.YValues.Length > 0).Select(Function(p) New PointF(
                                CSng(box.Left + (p.XValue - xMin) / (xMax - xMin) * box.Width),
                                CSng(box.Bottom - (p.YValues(0) - yMin) / (yMax - yMin) * box.Height))).ToArray()
                            If line.Length = 0 Then Continue For
                            Dim oldClip = g.Clip
                            g.SetClip(box)
                            If line.Length > 1 Then g.DrawLines(pen, line) Else g.DrawEllipse(pen, line(0).X - 2, line(0).Y - 2, 4, 4)
                            g.Clip = oldClip
                        End Using
                    Next
                Next
            Next
        End Sub
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
    End Class

    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark With {.Enabled = False}
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public Property LineColor As Color = Color.Black
        Public Property TitleFont As Font
        Public Property TextOrientation As TextOrientation
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        ''' <summary>
        ''' Interval, IsLogarithmic, Title, the grids, the tick marks and LabelStyle are only kept.
        ''' OnPaint reads nothing of an axis but Minimum and Maximum, whereas the library uses each
        ''' of these when drawing the axis.
        ''' </summary>
        Public Property Interval As Double
        Public Property Title As String = ""
        Public Property IsLogarithmic As Boolean
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisX2 As New Axis
        Public ReadOnly Property AxisY2 As New Axis
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property ShadowColor As Color
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {}
        Public Property Color As Color
        Public Property Label As String = ""
        Public Property LegendText As String = ""
        Public Property LabelFormat As String = ""
        Public Property IsValueShownAsLabel As Boolean
        Public Property Font As Font
        Public Property BorderWidth As Integer = 1
        Private ReadOnly custom As New Dictionary(Of String, String)

        ''' <summary>The point's custom properties (pie label lines and the like).</summary>
        Default Public Property Item(name As String) As String
            Get
                Return If(custom.ContainsKey(name), custom(name), "")
            End Get
            Set(value As String)
                custom(name) = value
            End Set
        End Property

        Public Sub New()
        End Sub

        Public Sub New(x As Double, y As Double)
            XValue = x
            YValues = {y}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Owner As Series

        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim x As Double
            If Not Double.TryParse(Convert.ToString(xValue, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, x) Then x = Count + 1
            Add(New DataPoint With {.XValue = x, .YValues = yValue.Select(Function(v) Convert.ToDouble(v)).ToArray()})
            Return Count - 1
        End Function

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim point As New DataPoint With {.XValue = Count + 1, .YValues = y}
            Add(point)
            Return point
        End Function

        ''' <summary>The first point, from startIndex on, with the largest "X" or "Y" (or "Y2"…) value.</summary>
        Public Function FindMaxByValue(valueName As String, startIndex As Integer) As DataPoint
            Dim best As DataPoint = Nothing, bestValue = Double.NegativeInfinity
            For i = startIndex To Count - 1
                Dim v = If(valueName.ToUpperInvariant() = "X", Me(i).XValue, Me(i).YValues(If(valueName.Length > 1, CInt(valueName.Substring(1)) - 1, 0)))
                If v > bestValue Then best = Me(i) : bestValue = v
            Next
            Return best
        End Function

        Public Function AddY(ParamArray yValue As Object()) As Integer
            Add(New DataPoint With {.XValue = Count + 1, .YValues = yValue.Select(Function(v) Convert.ToDouble(v)).ToArray()})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        ''' <summary>
        ''' ChartType is kept, but OnPaint draws every series as a polyline of its first Y values,
        ''' and a lone point as a small circle. Column, Bar, Pie and the other types therefore look
        ''' like lines here, unlike in the library.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property BorderColor As Color
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property YAxisType As AxisType
        Public ReadOnly Property Points As New DataPointCollection
        Private ReadOnly custom As New Dictionary(Of String, String)

        ''' <summary>The series' custom properties (pie label style and the like).</summary>
        Default Public Property Item(name As String) As String
            Get
                Return If(custom.ContainsKey(name), custom(name), "")
            End Get
            Set(value As String)
                custom(name) = value
            End Set
        End Property

        Public Sub New()
            Points.Owner = Me
        End Sub

        Public Sub New(name As String)
            Me.New()
            Me.Name = name
        End Sub
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Docking As Docking = Docking.Right
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Docking As Docking = Docking.Top
    End Class

End Namespace
