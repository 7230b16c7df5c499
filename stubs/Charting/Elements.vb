' Stand-in for the chart elements of System.Windows.Forms.DataVisualization.Charting (ChartArea,
' Legend, Title, Series, DataPoint, annotations, their named collections and enums), with the members
' the program uses.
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
        Auto = 0
        Int32 = 3
        [String] = 7
        [Date] = 11
        Time = 12
    End Enum

    Public Enum ChartColorPalette
        None = 0
        Pastel = 5
        SemiTransparent = 7
        BrightPastel = 12
    End Enum

    Public Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Elements found by index or by name; Add(name) makes a new one.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Private ReadOnly mMake As Func(Of T)
        Friend Owner As Control

        Friend Sub New(make As Func(Of T))
            mMake = make
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim e = Me.FirstOrDefault(Function(x) x.Name = name)
                If e Is Nothing Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found in the '" & GetType(T).Name & "Collection'.")
                Return e
            End Get
        End Property

        ''' <summary>
        ''' Names are not checked here, so a duplicate name is added and a lookup by name returns
        ''' the first match. The real collection throws an ArgumentException for a name that is
        ''' already in use.
        ''' </summary>
        Public Overloads Function Add(name As String) As T
            Dim e = mMake()
            e.Name = name
            Add(e)
            Return e
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Owner?.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Owner?.Invalidate()
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property BackColor As Color = Color.Empty
        Public Property Enabled As Boolean = True
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font = Control.DefaultFont
    End Class

    Public Class Annotation
        Inherits ChartNamedElement
    End Class

    Public Class VerticalLineAnnotation
        Inherits Annotation
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Private ReadOnly mCustom As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property IsValueShownAsLabel As Boolean
        Public Property BorderWidth As Integer = 1
        Public Property YValuesPerPoint As Integer = 1
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        ''' <summary>Custom attributes such as PieLabelStyle.</summary>
        Default Public Property Item(name As String) As String
            Get
                Dim v As String = Nothing
                Return If(mCustom.TryGetValue(name, v), v, Nothing)
            End Get
            Set(value As String)
                mCustom(name) = value
            End Set
        End Property
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Points from the X values and, for each point, the matching item of each Y list.</summary>
        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues As IEnumerable())
            Clear()
            Dim xs = xValue.Cast(Of Object).ToList
            Dim ys = yValues.Select(Function(l) l.Cast(Of Object).ToList).ToList
            For i = 0 To xs.Count - 1
                Dim k = i
                AddXY(xs(i), ChartValueType.Auto, ys.Select(Function(l) If(k < l.Count, l(k), Nothing)).ToArray)
            Next
        End Sub

        ''' <summary>A date X keeps its date as label, a text (or String typed) X is numbered and labelled.</summary>
        Friend Sub AddXY(x As Object, xType As ChartValueType, ys As Object())
            Dim p As New DataPoint With {.YValues = ys.Select(Function(y) If(IsNumeric(y), CDbl(y), 0.0)).DefaultIfEmpty(0).ToArray}
            If TypeOf x Is Date Then
                p.XValue = CDate(x).ToOADate
                p.AxisLabel = CDate(x).ToString(If(xType = ChartValueType.Time, "t", "d"))
            ElseIf xType = ChartValueType.String OrElse Not IsNumeric(x) Then
                p.XValue = Count + 1
                p.AxisLabel = Convert.ToString(x)
            Else
                p.XValue = CDbl(x)
            End If
            Add(p)
        End Sub
    End Class
End Namespace
