' Stand-in for Tulpep.NotificationWindow (PopupNotifier): Popup shows a small toast window at the
' bottom right of the screen (title strip, image, text) that closes itself after a few seconds.
Namespace Tulpep.NotificationWindow
    Public Class PopupNotifier
        Inherits System.ComponentModel.Component

        Public Property TitleText As String
        Public Property ContentText As String
        Public Property IsRightToLeft As Boolean
        Public Property HeaderColor As Color = Color.SteelBlue
        Public Property TitleColor As Color = Color.Gray
        Public Property TitleFont As Font = SystemFonts.CaptionFont
        Public Property BodyColor As Color = Color.White
        Public Property ContentColor As Color = Color.Black
        Public Property ContentHoverColor As Color = Color.Black
        Public Property ContentFont As Font = SystemFonts.MessageBoxFont
        Public Property Image As Image
        ''' <summary>True: the window slides up into place.</summary>
        Public Property Scroll As Boolean
        Public Property ShowGrip As Boolean = True
        ''' <summary>Milliseconds the slide takes.</summary>
        Public Property AnimationDuration As Integer = 1000

        Public Sub Popup()
            Dim f As New ToastForm(Me)
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            Dim finalTop As Integer = area.Bottom - f.Height - 10
            f.Location = New Point(area.Right - f.Width - 10, If(Scroll, area.Bottom, finalTop))
            f.Show()
            Dim started As Date = Now
            Dim t As New Timer With {.Interval = 20}
            AddHandler t.Tick, Sub()
                                   Dim ms As Double = (Now - started).TotalMilliseconds
                                   If Scroll AndAlso f.Top > finalTop Then
                                       f.Top = CInt(area.Bottom - (area.Bottom - finalTop) * Math.Min(1, ms / Math.Max(1, AnimationDuration)))
                                   ElseIf ms > Math.Max(AnimationDuration, 0) + 3000 AndAlso Not f.Hovered Then
                                       t.Dispose()
                                       f.Close()
                                   End If
                               End Sub
            t.Start()
        End Sub

        Private Class ToastForm
            Inherits Form
            Private ReadOnly n As PopupNotifier
            Friend Hovered As Boolean

            Public Sub New(ByVal owner As PopupNotifier)
                n = owner
                FormBorderStyle = FormBorderStyle.None
                ShowInTaskbar = False
                TopMost = True
                StartPosition = FormStartPosition.Manual
                ' In this stub the window is always 400 by 100, while Tulpep's PopupNotifier sizes
                ' it from its Size property.
                Size = New Size(400, 100)
                BackColor = n.BodyColor
                DoubleBuffered = True
                AddHandler MouseEnter, Sub() SetHover(True)
                AddHandler MouseLeave, Sub() SetHover(False)
                AddHandler Click, Sub() Close()
            End Sub

            Private Sub SetHover(ByVal value As Boolean)
                Hovered = value
                Invalidate()
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                Dim g As Graphics = e.Graphics
                Using b As New SolidBrush(n.HeaderColor)
                    g.FillRectangle(b, 0, 0, Width, 9)
                End Using
                Dim textLeft As Integer = 10
                If n.Image IsNot Nothing Then
                    g.DrawImage(n.Image, New Rectangle(10, 18, 64, 64))
                    textLeft = 84
                End If
                Dim fmt As New StringFormat
                If n.IsRightToLeft Then fmt.FormatFlags = StringFormatFlags.DirectionRightToLeft
                Using b As New SolidBrush(n.TitleColor)
                    g.DrawString(n.TitleText & "", n.TitleFont, b, New RectangleF(textLeft, 14, Width - textLeft - 10, 24), fmt)
                End Using
                Using b As New SolidBrush(If(Hovered, n.ContentHoverColor, n.ContentColor))
                    g.DrawString(n.ContentText & "", n.ContentFont, b, New RectangleF(textLeft, 40, Width - textLeft - 10, Height - 46), fmt)
                End Using
                If n.ShowGrip Then ControlPaint.DrawSizeGrip(g, BackColor, Width - 14, Height - 14, 12, 12)
            End Sub
        End Class
    End Class
End Namespace
