' Stand-in helpers for the DCSCustomControls library (outside control library, not available here):
' item lookup shared by the DCS combo and list boxes, focus colours, and Enter-to-next-control.
Namespace DCSCustomControls
    Friend Module ItemList
        Function Data(ByVal item As Object) As Object
            If TypeOf item Is MyList Then Return CType(item, MyList).ItemData
            Return Nothing
        End Function

        Function DataString(ByVal item As Object) As String
            If TypeOf item Is MyList Then Return "" & CType(item, MyList).ItemDataString
            Return ""
        End Function

        ' The numeric id of an item (0 for an item that carries none).
        Function Id(ByVal item As Object) As Long
            Return CLng(Val("" & Data(item)))
        End Function

        ' The items whose id, id string or text equals value; the id counts first.
        Function Find(ByVal items As IList, ByVal value As Object) As Integer
            Dim key As String = ("" & value).Trim
            If key = "" Then Return -1
            If IsNumeric(key) Then
                For i As Integer = 0 To items.Count - 1
                    If IsNumeric("" & Data(items(i))) AndAlso Val("" & Data(items(i))) = Val(key) Then Return i
                Next
            End If
            For i As Integer = 0 To items.Count - 1
                For Each s As String In {"" & Data(items(i)), DataString(items(i)), Convert.ToString(items(i))}
                    If String.Equals(s.Trim, key, StringComparison.OrdinalIgnoreCase) Then Return i
                Next
            Next
            Return -1
        End Function

        ' "a,b,c" of the items' texts (kind 0), ids (1) or id strings (2).
        Function JoinItems(ByVal items As IEnumerable, ByVal kind As Integer) As String
            Dim parts As New List(Of String)
            For Each it As Object In items
                parts.Add(If(kind = 0, Convert.ToString(it), If(kind = 1, "" & Data(it), DataString(it))))
            Next
            Return String.Join(",", parts)
        End Function

        ' Whether value is one of the comma-separated entries of csv.
        Function InCsv(ByVal csv As String, ByVal value As String) As Boolean
            value = value.Trim
            If value = "" Then Return False
            For Each p As String In csv.Split(","c)
                p = p.Trim
                If String.Equals(p, value, StringComparison.OrdinalIgnoreCase) Then Return True
                If IsNumeric(p) AndAlso IsNumeric(value) AndAlso Val(p) = Val(value) Then Return True
            Next
            Return False
        End Function

        ' Enter moves on to the next control unless the owner suppresses it or a handler took the key.
        Sub EnterNext(ByVal c As Control, ByVal e As KeyEventArgs, ByVal suppress As Boolean)
            If suppress OrElse e.Handled OrElse e.KeyCode <> Keys.Enter OrElse e.Modifiers <> Keys.None OrElse Not c.ContainsFocus Then Exit Sub
            Dim f As Control = If(c.FindForm(), c.Parent)
            If f Is Nothing Then Exit Sub
            e.SuppressKeyPress = True
            f.SelectNextControl(c, True, True, True, True)
        End Sub
    End Module

    ' Colours a control takes while it has the focus; the old ones come back when it loses it.
    Friend Class FocusLook
        Public Back As Color = Color.Empty, Fore As Color = Color.Empty
        Private oldBack As Color = Color.Empty, oldFore As Color = Color.Empty, applied As Boolean

        Sub Enter(ByVal c As Control)
            If applied Then Exit Sub
            oldBack = c.BackColor : oldFore = c.ForeColor : applied = True
            If Not Back.IsEmpty Then c.BackColor = Back
            If Not Fore.IsEmpty Then c.ForeColor = Fore
        End Sub

        Sub Leave(ByVal c As Control)
            If Not applied Then Exit Sub
            applied = False
            c.BackColor = oldBack : c.ForeColor = oldFore
        End Sub
    End Class
End Namespace
