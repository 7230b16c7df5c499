' Stand-in for JCS.ToggleSwitch (outside control library, not available here): an on/off switch drawn
' with OnText or OffText beside it, toggled by a click or the Space key.
Namespace JCS
    Public Class ToggleSwitch
        Inherits Control

        Private _checked As Boolean, _onText As String = "", _offText As String = ""
        Private _onFont As Font, _offFont As Font, _onForeColor As Color = Color.Empty
        Private _grayWhenDisabled As Boolean = True
        Public Event CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            Size = New Size(50, 19)
        End Sub

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                If value = _checked Then Exit Property
                _checked = value
                Invalidate()
                ' The knob jumps to its new side at once in this stub, while the JCS control can
                ' slide it across with animation.
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property OnText As String
            Get
                Return _onText
            End Get
            Set(ByVal value As String)
                _onText = value : Invalidate()
            End Set
        End Property

        Public Property OffText As String
            Get
                Return _offText
            End Get
            Set(ByVal value As String)
                _offText = value : Invalidate()
            End Set
        End Property

        Public Property OnFont As Font
            Get
                Return If(_onFont, Font)
            End Get
            Set(ByVal value As Font)
                _onFont = value : Invalidate()
            End Set
        End Property

        Public Property OffFont As Font
            Get
                Return If(_offFont, Font)
            End Get
            Set(ByVal value As Font)
                _offFont = value : Invalidate()
            End Set
        End Property

        Public Property OnForeColor As Color
            Get
                Return If(_onForeColor.IsEmpty, ForeColor, _onForeColor)
            End Get
            Set(ByVal value As Color)
                _onForeColor = value : Invalidate()
            End Set
        End Property

        Public Property GrayWhenDisabled As Boolean
            Get
                Return _grayWhenDisabled
            End Get
            Set(ByVal value As Boolean)
                _grayWhenDisabled = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim gray As Boolean = Not Enabled AndAlso GrayWhenDisabled
            Dim h As Integer = Math.Max(8, Math.Min(Height - 2, 22)), w As Integer = h * 2
            Dim track As New Rectangle(1, (Height - h) \ 2, w, h)
            Using path As New Drawing2D.GraphicsPath
                path.AddArc(track.X, track.Y, h, h, 90, 180)
                path.AddArc(track.Right - h, track.Y, h, h, 270, 180)
                path.CloseFigure()
                Using b As New SolidBrush(If(gray, Color.LightGray, If(_checked, Color.FromArgb(76, 175, 80), Color.FromArgb(170, 170, 170))))
                    g.FillPath(b, path)
                End Using
            End Using
            Dim knob As New Rectangle(If(_checked, track.Right - h + 2, track.X + 2), track.Y + 2, h - 4, h - 4)
            g.FillEllipse(Brushes.White, knob)
            Dim textRect As New Rectangle(track.Right + 6, 0, Math.Max(0, Width - track.Right - 6), Height)
            TextRenderer.DrawText(g, If(_checked, _onText, _offText), If(_checked, OnFont, OffFont), textRect,
                                  If(gray, SystemColors.GrayText, If(_checked, OnForeColor, ForeColor)),
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, ClientRectangle)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If CanFocus Then Focus()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            ' In this stub any click anywhere on the control toggles it and the knob cannot be
            ' dragged, while the JCS control also lets the user drag the knob.
            Checked = Not Checked
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Space Then Checked = Not Checked : e.Handled = True
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnLostFocus(e)
        End Sub
    End Class
End Namespace
