' Stand-in for DCSCustomControls.ComboBoxDCS (outside control library, not available here): a ComboBox
' of MyList items with ids, focus colours, strict item selection and Enter-to-next-control.
Namespace DCSCustomControls
    Public Class ComboBoxDCS
        Inherits ComboBox

        Private ReadOnly look As New FocusLook
        Public Property StrictItemSelect As Boolean
        Public Property SuppressNavigation As Boolean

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

        ' Appends an item; the fourth argument is accepted and not used.
        Public Sub AddItem(ByVal text As String, Optional ByVal itemData As Object = 0, Optional ByVal itemDataString As String = "", Optional ByVal index As Integer = -1)
            Items.Add(New MyList(text, itemData, itemDataString))
        End Sub

        Public Function ItemData(ByVal index As Integer) As Long
            Return Id(Items(index))
        End Function

        Public Function ItemDataString(ByVal index As Integer) As String
            Return DataString(Items(index))
        End Function

        Public Function ItemName(ByVal index As Integer) As String
            Return Convert.ToString(Items(index))
        End Function

        ' Selects the item whose id (or id string, or text) equals value; none found leaves nothing selected.
        Public Sub SelectItem(ByVal value As Object)
            SelectedIndex = Find(Items, value)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            look.Enter(Me)
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            look.Leave(Me)
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            If StrictItemSelect AndAlso DropDownStyle <> ComboBoxStyle.DropDownList Then
                Dim i As Integer = FindStringExact(Text)
                If i < 0 Then Text = ""
                SelectedIndex = i
            End If
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            EnterNext(Me, e, SuppressNavigation)
        End Sub
    End Class
End Namespace
