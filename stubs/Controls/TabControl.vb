' Stand-in for TabControlWithoutHeader.Dotnetrix.Samples.VB.TabControl (outside control, not available
' here): a TabControl whose tab strip HideTabs hides; pages are then switched from code only.
Namespace TabControlWithoutHeader.Dotnetrix.Samples.VB
    Public Class TabControl
        Inherits System.Windows.Forms.TabControl

        Private _hideTabs As Boolean

        Public Property HideTabs As Boolean
            Get
                Return _hideTabs
            End Get
            Set(ByVal value As Boolean)
                _hideTabs = value
                For Each p As TabPage In TabPages
                    p.Bounds = DisplayRectangle
                Next
                Invalidate()
            End Set
        End Property

        ' With the tabs hidden, the pages fill the whole control and cover the strip.
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return If(_hideTabs, ClientRectangle, MyBase.DisplayRectangle)
            End Get
        End Property
    End Class
End Namespace
