' Stand-in for DCSCustomControls.MyList (outside control library, not available here): the item object
' the DCS combo and list boxes hold: shown text, numeric id and string tag.
Namespace DCSCustomControls
    Public Class MyList
        Public Property Text As String
        Public Property ItemData As Object
        Public Property ItemDataString As String

        Public Sub New(ByVal text As String, ByVal itemData As Object, Optional ByVal itemDataString As String = "")
            Me.Text = text
            Me.ItemData = itemData
            Me.ItemDataString = itemDataString
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Namespace
