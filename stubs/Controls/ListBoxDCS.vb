' Stand-in for DCSCustomControls.ListBoxDCS (outside control library, not available here): a ListBox of
' MyList items whose selected ids or texts come back as comma lists.
Namespace DCSCustomControls
    Public Class ListBoxDCS
        Inherits ListBox

        Private ReadOnly look As New FocusLook
        Public Property StrictItemSelect As Boolean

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

        Public Sub AddItem(ByVal text As String, Optional ByVal itemData As Object = 0, Optional ByVal itemDataString As String = "")
            Items.Add(New MyList(text, itemData, itemDataString))
        End Sub

        Public Function GetCheckedItemdata() As String
            Return JoinItems(SelectedItems, 1)
        End Function

        Public Function GetCheckedItemString() As String
            Return JoinItems(SelectedItems, 0)
        End Function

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
