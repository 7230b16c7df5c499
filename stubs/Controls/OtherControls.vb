' Stand-in for DCSCustomControls.LabelDCS, TableLayoutPanelDCS and DateTimePickerDCS (outside control
' library, not available here): the standard controls with the few members the designers set.
Namespace DCSCustomControls
    Public Class LabelDCS
        Inherits Label
        Public Property SecondaryText As String
        Public Property DisableRightButtonSwap As Boolean
    End Class

    Public Class TableLayoutPanelDCS
        Inherits TableLayoutPanel
    End Class

    Public Class DateTimePickerDCS
        Inherits DateTimePicker

        Private ReadOnly look As New FocusLook

        Public Property FocusBackColor As Color
            Get
                Return look.Back
            End Get
            Set(ByVal value As Color)
                look.Back = value
            End Set
        End Property

        Public Property FocusForeColor As Color
            Get
                Return look.Fore
            End Get
            Set(ByVal value As Color)
                look.Fore = value
            End Set
        End Property

        ' The date alone as SQL-safe text ("15-Dec-2026"); setting it sets Value.
        Public Property ValueFormatted As Object
            Get
                Return Value.ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As Object)
                Me.Value = CDate(value)
            End Set
        End Property

        ' Date text in any form sets Value, as the .NET picker does (Mono's reads only its own display format).
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If value = "" Then MyBase.Text = value Else Me.Value = Date.Parse(value)
            End Set
        End Property

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            look.Enter(Me)
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            look.Leave(Me)
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
