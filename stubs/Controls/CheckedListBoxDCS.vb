' Stand-in for DCSCustomControls.CheckedListBoxDCS (outside control library, not available here): a
' CheckedListBox of MyList items whose checked ids, texts or id strings come back as comma lists.
Namespace DCSCustomControls
    Public Class CheckedListBoxDCS
        Inherits CheckedListBox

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

        Public Function ItemData(ByVal index As Integer) As Long
            Return Id(Items(index))
        End Function

        Public Function ItemDataString(ByVal index As Integer) As String
            Return DataString(Items(index))
        End Function

        Public Function ItemName(ByVal index As Integer) As String
            Return Convert.ToString(Items(index))
        End Function

        Public Function GetCheckedItemdata() As String
            Return JoinItems(CheckedItems, 1)
        End Function

        Public Function GetCheckedItemString() As String
            Return JoinItems(CheckedItems, 0)
        End Function

        Public Function GetCheckedItemDataString() As String
            Return JoinItems(CheckedItems, 2)
        End Function

        ' Checks exactly the items whose id (or, with byString, id string) is listed in csv.
        Public Sub SelectItem(ByVal csv As Object, Optional ByVal byString As Boolean = False)
            For i As Integer = 0 To Items.Count - 1
                SetItemChecked(i, InCsv("" & csv, If(byString, DataString(Items(i)), "" & Data(Items(i)))))
            Next
        End Sub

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
