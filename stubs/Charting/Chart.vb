' Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart: a plain control that binds its
' series to DataSource (XValueMember/YValueMembers, at DataBind or before it paints, as the real chart
' does) and draws them plainly: columns, lines or a pie, with titles and a legend.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Annotations are stored but never drawn in this stub, and this collection is given no Owner,
    ''' so adding one does not repaint the control; the real Chart draws its annotations over the
    ''' chart.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private mSource As Object
        Private mBoundKey As String

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)(Function() New ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)(Function() New Legend)
        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Series)(Function() New Series)
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title)(Function() New Title)
        Public ReadOnly Property Annotations As New ChartNamedElementCollection(Of Annotation)(Function() New VerticalLineAnnotation)
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Public Property SuppressExceptions As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            ChartAreas.Owner = Me : Legends.Owner = Me : Series.Owner = Me : Titles.Owner = Me
        End Sub

        Public Property DataSource As Object
            Get
                Return mSource
            End Get
            Set(value As Object)
                mSource = value
                mBoundKey = Nothing
                Invalidate()
            End Set
        End Property

        Private Function BindKey() As String
            Return String.Join("|", Series.Select(Function(s) s.XValueMember & "," & s.YValueMembers))
        End Function

        ''' <summary>Fills the points of each series that names its value members from the rows of DataSource.</summary>
        Public Sub DataBind()
            mBoundKey = BindKey()
            Dim rows As New List(Of Object)
            Dim src = mSource
            If TypeOf src Is IListSource Then src = DirectCast(src, IListSource).GetList
            If TypeOf src Is IEnumerable Then rows.AddRange(DirectCast(src, IEnumerable).Cast(Of Object))
            For Each s In Series.Where(Function(x) x.YValueMembers <> "")
                s.Points.Clear()
                Dim ys = s.YValueMembers.Split(","c)
                For i = 0 To rows.Count - 1
                    Dim row = rows(i)
                    s.Points.AddXY(If(s.XValueMember = "", CObj(i + 1), Field(row, s.XValueMember)), s.XValueType, ys.Select(Function(m) Field(row, m.Trim)).ToArray)
                Next
            Next
            Invalidate()
        End Sub

        Private Shared Function Field(row As Object, name As String) As Object
            If TypeOf row Is DataRowView Then Return DirectCast(row, DataRowView)(name)
            If TypeOf row Is DataRow Then Return DirectCast(row, DataRow)(name)
            Return TypeDescriptor.GetProperties(row)(name).GetValue(row)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Private Function Colour(i As Integer) As Color
            Dim c As Color()
            Select Case Palette
                Case ChartColorPalette.Pastel
                    c = {Color.SkyBlue, Color.LimeGreen, Color.MediumOrchid, Color.LightCoral, Color.SteelBlue, Color.YellowGreen, Color.Turquoise, Color.HotPink, Color.Khaki, Color.Tan}
                Case ChartColorPalette.SemiTransparent
                    c = {Color.FromArgb(150, 255, 0, 0), Color.FromArgb(150, 0, 128, 0), Color.FromArgb(150, 0, 0, 255), Color.FromArgb(150, 255, 165, 0), Color.FromArgb(150, 128, 0, 128), Color.FromArgb(150, 0, 128, 128)}
                Case Else
                    c = {Color.FromArgb(&H41, &H8C, &HF0), Color.FromArgb(&HFC, &HB4, &H41), Color.FromArgb(&HE0, &H40, &HA), Color.FromArgb(&H5, &H64, &H92), Color.FromArgb(&HBF, &HBF, &HBF), Color.FromArgb(&H1A, &H3B, &H69), Color.FromArgb(&HFF, &HE3, &H82), Color.FromArgb(&H12, &H9C, &HDD)}
            End Select
            Return c(i Mod c.Length)
        End Function

        Private Shared Function IsPie(t As SeriesChartType) As Boolean
            ' Funnel and Pyramid series are drawn as a plain pie in this stub, unlike the real
            ' chart, which draws them as funnel or pyramid segments.
            Return t = SeriesChartType.Pie OrElse t = SeriesChartType.Doughnut OrElse t = SeriesChartType.Funnel OrElse t = SeriesChartType.Pyramid
        End Function

        Private Shared Function IsLine(t As SeriesChartType) As Boolean
            Select Case t
                ' Point, Bubble, Area and the range, radar, polar and Kagi types all come out here
                ' as a joined line with dot markers; the real chart draws Point series as markers
                ' without a line and fills the area types.
                Case SeriesChartType.Point, SeriesChartType.FastPoint, SeriesChartType.Bubble, SeriesChartType.Line, SeriesChartType.Spline, SeriesChartType.StepLine,
                     SeriesChartType.FastLine, SeriesChartType.Area, SeriesChartType.SplineArea, SeriesChartType.StackedArea, SeriesChartType.StackedArea100,
                     SeriesChartType.Range, SeriesChartType.SplineRange, SeriesChartType.Radar, SeriesChartType.Polar, SeriesChartType.Kagi
                    Return True
            End Select
            Return False
        End Function

        Private Shared Function Label(p As DataPoint) As String
            Return If(p.AxisLabel <> "", p.AxisLabel, p.XValue.ToString("0.##"))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics, r = ClientRectangle
            Try
                If mSource IsNot Nothing AndAlso BindKey() <> mBoundKey Then DataBind()
                g.SmoothingMode = SmoothingMode.AntiAlias
                Dim center As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                For Each t In Titles.Where(Function(x) x.Text <> "")
                    Dim h = CInt(g.MeasureString(t.Text, t.Font, r.Width).Height) + 4
                    g.DrawString(t.Text, t.Font, Brushes.Black, New RectangleF(r.X, r.Y, r.Width, h), center)
                    r = New Rectangle(r.X, r.Y + h, r.Width, r.Height - h)
                Next
                ' All series share one plot here: Series.ChartArea is not read, and only the first
                ' ChartArea's back colour and the first Legend are used. The real chart draws each
                ' series in the chart area it names.
                Dim shown = Series.ToList
                Dim pie = shown.FirstOrDefault(Function(s) IsPie(s.ChartType))
                Dim names = If(pie IsNot Nothing, pie.Points.Select(Function(p) Label(p)), shown.Select(Function(s) s.Name)).ToList
                If Legends.Count > 0 AndAlso Legends(0).Enabled AndAlso names.Count > 0 Then
                    Dim w = CInt(Math.Min(r.Width / 3, names.Max(Function(n) g.MeasureString(n, Font).Width) + 24))
                    Dim lr As New Rectangle(r.Right - w, r.Y, w, r.Height)
                    If Legends(0).BackColor <> Color.Empty Then g.FillRectangle(New SolidBrush(Legends(0).BackColor), lr)
                    For i = 0 To names.Count - 1
                        Dim y = lr.Y + 6 + i * (Font.Height + 4)
                        If y + Font.Height > lr.Bottom Then Exit For
                        g.FillRectangle(New SolidBrush(Colour(i)), lr.X + 4, y + 2, 10, 10)
                        g.DrawString(names(i), Font, Brushes.Black, New RectangleF(lr.X + 18, y, w - 20, Font.Height + 2))
                    Next
                    r.Width -= w
                End If
                If ChartAreas.Count > 0 AndAlso ChartAreas(0).BackColor <> Color.Empty Then g.FillRectangle(New SolidBrush(ChartAreas(0).BackColor), r)
                If pie IsNot Nothing Then DrawPie(g, pie, r) Else DrawAxes(g, shown, r)
            Catch ex As Exception
                g.DrawString(ex.Message, Font, Brushes.Red, ClientRectangle)
            End Try
        End Sub

        Private Sub DrawPie(g As Graphics, s As Series, r As Rectangle)
            Dim d = Math.Min(r.Width, r.Height) - 16
            If d < 10 Then Return
            Dim box As New Rectangle(r.X + (r.Width - d) \ 2, r.Y + (r.Height - d) \ 2, d, d)
            Dim total = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
            Dim a As Single = -90
            For i = 0 To s.Points.Count - 1
                If total = 0 Then Exit For
                Dim sweep = CSng(360 * Math.Abs(s.Points(i).YValues(0)) / total)
                If sweep > 0 Then g.FillPie(New SolidBrush(Colour(i)), box, a, sweep)
                If s.IsValueShownAsLabel Then
                    Dim m = (a + sweep / 2) * Math.PI / 180
                    g.DrawString(s.Points(i).YValues(0).ToString("0.##"), Font, Brushes.Black, CSng(box.X + d / 2 + Math.Cos(m) * d / 3 - 10), CSng(box.Y + d / 2 + Math.Sin(m) * d / 3 - 6))
                End If
                a += sweep
            Next
            g.DrawEllipse(Pens.Gray, box)
            If s.ChartType = SeriesChartType.Doughnut Then
                Dim hole = Rectangle.Inflate(box, -d \ 4, -d \ 4)
                g.FillEllipse(New SolidBrush(If(ChartAreas.Count > 0 AndAlso ChartAreas(0).BackColor <> Color.Empty, ChartAreas(0).BackColor, BackColor)), hole)
                g.DrawEllipse(Pens.Gray, hole)
            End If
        End Sub

        Private Sub DrawAxes(g As Graphics, list As List(Of Series), r As Rectangle)
            Dim plot As New Rectangle(r.X + 50, r.Y + 10, r.Width - 60, r.Height - 30)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim all = list.SelectMany(Function(s) s.Points.Select(Function(p) p.YValues(0))).ToList
            Dim max = Math.Max(0, If(all.Count > 0, all.Max, 0)), min = Math.Min(0, If(all.Count > 0, all.Min, 0))
            If max = min Then max = min + 1
            Dim Y = Function(v As Double) CSng(plot.Bottom - (v - min) / (max - min) * plot.Height)
            Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
            For k = 0 To 4
                Dim v = min + (max - min) * k / 4
                g.DrawLine(Pens.LightGray, plot.Left, Y(v), plot.Right, Y(v))
                g.DrawString(v.ToString("0.##"), Font, Brushes.Black, New RectangleF(r.X, Y(v) - 8, 46, 16), right)
            Next
            g.DrawLine(Pens.Black, plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawLine(Pens.Black, plot.Left, Y(0), plot.Right, Y(0))
            Dim n = If(list.Count > 0, list.Max(Function(s) s.Points.Count), 0)
            If n = 0 Then Return
            Dim slot = plot.Width / n
            For i = 0 To n - 1
                Dim k = i
                Dim text = Label(list.Where(Function(s) s.Points.Count > k).First.Points(k))
                ' A label wider than its slot is cut at the end, not on both sides.
                Dim f As New StringFormat With {.Alignment = If(g.MeasureString(text, Font).Width > slot, StringAlignment.Near, StringAlignment.Center), .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                g.DrawString(text, Font, Brushes.Black, New RectangleF(CSng(plot.Left + slot * i), plot.Bottom + 2, CSng(slot), Font.Height + 2), f)
            Next
            ' Bar, the stacked types and every other type that is not counted as a line are drawn
            ' as side-by-side vertical columns in this stub; the real chart draws Bar horizontally
            ' and piles stacked series on top of each other.
            Dim bars = list.Where(Function(s) Not IsLine(s.ChartType)).ToList
            For si = 0 To list.Count - 1
                Dim s = list(si), brush As New SolidBrush(Colour(si))
                Dim pts = s.Points.Select(Function(p, i) New PointF(CSng(plot.Left + slot * (i + 0.5)), Y(p.YValues(0)))).ToArray
                If IsLine(s.ChartType) Then
                    If pts.Length > 1 Then g.DrawLines(New Pen(Colour(si), Math.Max(2, s.BorderWidth)), pts)
                    For Each pt In pts
                        g.FillEllipse(brush, pt.X - 3, pt.Y - 3, 6, 6)
                    Next
                Else
                    Dim bw = slot * 0.8 / bars.Count, bi = bars.IndexOf(s)
                    For i = 0 To pts.Length - 1
                        Dim top = Math.Min(pts(i).Y, Y(0))
                        g.FillRectangle(brush, CSng(plot.Left + slot * (i + 0.1) + bw * bi), top, CSng(Math.Max(1, bw)), Math.Max(1, Math.Abs(Y(0) - pts(i).Y)))
                    Next
                End If
                If s.IsValueShownAsLabel Then
                    For i = 0 To pts.Length - 1
                        g.DrawString(s.Points(i).YValues(0).ToString("0.##"), Font, Brushes.Black, pts(i).X - 10, pts(i).Y - Font.Height - 2)
                    Next
                End If
            Next
        End Sub
    End Class
End Namespace
