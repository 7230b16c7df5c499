' Stand-in for System.Windows.Forms.DataVisualization.Charting (the .NET Framework chart control),
' whose Mono build throws NotImplementedException from BeginInit, collection Add and data binding.
' It keeps chart areas, legends, series, titles and annotations, binds series to a DataTable or
' DataView by their X/Y member names, and draws a plain chart: titles, then bars (a pie for Pie and
' Doughnut, a polyline for the line types) of each series' points.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        FastPoint
        Bubble
        Line
        Spline
        StepLine
        FastLine
        Bar
        StackedBar
        StackedBar100
        Column
        StackedColumn
        StackedColumn100
        Area
        SplineArea
        StackedArea
        StackedArea100
        Pie
        Doughnut
        Stock
        Candlestick
        Range
        SplineRange
        RangeBar
        RangeColumn
        Radar
        Polar
        ErrorBar
        BoxPlot
        Renko
        ThreeLineBreak
        Kagi
        PointAndFigure
        Funnel
        Pyramid
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Single]
        Int32
        Int64
        UInt32
        UInt64
        [String]
        DateTime
        [Date]
        Time
        DateTimeOffset
    End Enum

    Public Enum ChartColorPalette
        None
        Bright
        Grayscale
        Excel
        Light
        Pastel
        EarthTones
        SemiTransparent
        Berry
        Chocolate
        Fire
        SeaGreen
        BrightPastel
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim e = FindByName(name)
                If e Is Nothing Then Throw New ArgumentException($"A chart element with the name '{name}' could not be found in the '{GetType(T).Name}Collection'.")
                Return e
            End Get
        End Property
        Public Function FindByName(name As String) As T
            Return Me.FirstOrDefault(Function(e) String.Equals(e.Name, name, StringComparison.Ordinal))
        End Function
    End Class

    Public Class ChartArea : Inherits ChartNamedElement
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class Legend : Inherits ChartNamedElement
        Public Property BackColor As Color = Color.Empty
        Public Property Enabled As Boolean = True
    End Class

    Public Class Title : Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
    End Class

    Public MustInherit Class Annotation : Inherits ChartNamedElement
    End Class

    Public Class VerticalLineAnnotation : Inherits Annotation
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim p As New DataPoint With {.YValues = yValue.Select(AddressOf ToDouble).ToArray}
            If IsNumeric(xValue) AndAlso Not TypeOf xValue Is String Then p.XValue = CDbl(xValue) Else p.AxisLabel = If(TypeOf xValue Is Date, CDate(xValue).ToShortDateString, CStr(If(xValue, "")))
            If p.AxisLabel = "" Then p.XValue = If(IsNumeric(xValue), CDbl(xValue), Count + 1)
            Add(p)
            Return Count - 1
        End Function

        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues As IEnumerable())
            Clear()
            Dim xs = xValue.Cast(Of Object).ToList, ys = yValues.Select(Function(y) y.Cast(Of Object).ToList).ToList
            For i = 0 To xs.Count - 1
                AddXY(xs(i), ys.Select(Function(y) If(i < y.Count, y(i), 0)).ToArray)
            Next
        End Sub

        Friend Shared Function ToDouble(v As Object) As Double
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0
            If TypeOf v Is Date Then Return CDate(v).ToOADate
            Return If(IsNumeric(v), CDbl(v), 0)
        End Function
    End Class

    Public Class Series : Inherits ChartNamedElement
        Private ReadOnly custom As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Legend As String = ""
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property YValuesPerPoint As Integer = 1
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property IsValueShownAsLabel As Boolean
        Public Property BorderWidth As Integer = 1
        Public Property Color As Color = Color.Empty
        Public ReadOnly Property Points As New DataPointCollection
        ''' <summary>Custom properties such as PieLabelStyle.</summary>
        Default Public Property Item(name As String) As String
            Get
                Return If(custom.ContainsKey(name), custom(name), Nothing)
            End Get
            Set(value As String)
                custom(name) = value
            End Set
        End Property
    End Class

    Public Class SeriesCollection : Inherits ChartNamedElementCollection(Of Series)
        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class TitleCollection : Inherits ChartNamedElementCollection(Of Title)
        Public Overloads Function Add(name As String) As Title
            Dim t As New Title With {.Name = name}
            Add(t)
            Return t
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Annotations As New ChartNamedElementCollection(Of Annotation)
        Public Property DataSource As Object
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Public Property SuppressExceptions As Boolean

        Private Shared ReadOnly Colours As Color() = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.HotPink}

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Fills each series that names its X and Y members with one point per row of DataSource.</summary>
        Public Sub DataBind()
            Dim rows = SourceRows()
            For Each s In Series
                If s.YValueMembers = "" OrElse rows Is Nothing Then Continue For
                Dim yNames = s.YValueMembers.Split(","c).Select(Function(n) n.Trim).ToArray
                s.Points.Clear()
                For Each r In rows
                    s.Points.AddXY(If(s.XValueMember = "", Nothing, r(s.XValueMember)), yNames.Select(Function(n) r(n)).ToArray)
                Next
            Next
            Invalidate()
        End Sub

        Private Function SourceRows() As List(Of DataRowView)
            Dim v As DataView = If(TypeOf DataSource Is DataTable, CType(DataSource, DataTable).DefaultView, TryCast(DataSource, DataView))
            If v Is Nothing AndAlso TypeOf DataSource Is BindingSource Then
                Dim b = CType(DataSource, BindingSource)
                Return b.List.OfType(Of DataRowView).ToList
            End If
            Return v?.Cast(Of DataRowView).ToList
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' As on .NET, a chart given a data source binds itself when drawn.
            If DataSource IsNot Nothing Then DataBind()
            Dim g = e.Graphics, top = 4.0F
            For Each t In Titles
                g.DrawString(t.Text, t.Font, Brushes.Black, (Width - g.MeasureString(t.Text, t.Font).Width) / 2, top)
                top += t.Font.Height + 4
            Next
            Dim area As New RectangleF(40, top + 4, Width - 50, Height - top - 30)
            If area.Width < 10 OrElse area.Height < 10 Then Return
            Dim drawn = Series.Where(Function(s) s.Points.Count > 0).ToList
            For si = 0 To drawn.Count - 1
                Dim s = drawn(si), pts = s.Points, n = pts.Count
                Dim ys = pts.Select(Function(p) p.YValues(0)).ToArray
                If s.ChartType = SeriesChartType.Pie OrElse s.ChartType = SeriesChartType.Doughnut Then
                    Dim total = ys.Sum(Function(y) Math.Abs(y)), start = 0.0F, d = Math.Min(area.Width, area.Height)
                    If total = 0 Then Continue For
                    For i = 0 To n - 1
                        Dim sweep = CSng(Math.Abs(ys(i)) / total * 360)
                        g.FillPie(New SolidBrush(Colours(i Mod Colours.Length)), area.X, area.Y, d, d, start, sweep)
                        start += sweep
                    Next
                    Continue For
                End If
                Dim max = Math.Max(ys.Max, 0), min = Math.Min(ys.Min, 0), span = If(max - min = 0, 1, max - min)
                Dim slot = area.Width / n, zero = area.Bottom - CSng((0 - min) / span * area.Height)
                Dim colour = If(s.Color.IsEmpty, Colours(si Mod Colours.Length), s.Color)
                Dim prev As PointF? = Nothing
                For i = 0 To n - 1
                    Dim y = area.Bottom - CSng((ys(i) - min) / span * area.Height), x = area.X + slot * i
                    If s.ChartType = SeriesChartType.Line OrElse s.ChartType = SeriesChartType.Spline OrElse s.ChartType = SeriesChartType.FastLine OrElse s.ChartType = SeriesChartType.StepLine Then
                        Dim p As New PointF(x + slot / 2, y)
                        If prev.HasValue Then g.DrawLine(New Pen(colour, s.BorderWidth), prev.Value, p)
                        prev = p
                    Else
                        Dim w = slot / Math.Max(drawn.Count, 1) * 0.8F
                        g.FillRectangle(New SolidBrush(colour), x + slot * 0.1F + w * si, Math.Min(y, zero), w, Math.Abs(zero - y))
                    End If
                    If si = 0 Then g.DrawString(pts(i).AxisLabel, Font, Brushes.Black, x, area.Bottom + 2)
                    If s.IsValueShownAsLabel Then g.DrawString(ys(i).ToString("0.##"), Font, Brushes.Black, x, y - Font.Height)
                Next
            Next
            g.DrawLine(Pens.Gray, area.X, area.Bottom, area.Right, area.Bottom)
        End Sub
    End Class
End Namespace
