' Stand-in for DcsDll (NoConversion): writes an amount in words for bills, e.g.
' "Rupees One Lakh Twenty Thousand and Fifty Paise Only". Rupee and Taka amounts use lakh/crore,
' other currencies (and Millions = True) million/billion; the minor unit is taken as 1/100.
Namespace DcsDll
    Public Class NoConversion

        Private Shared ReadOnly Ones() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten",
            "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Private Shared ReadOnly Tens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

        Public Function NoConvertion(ByVal Amount As Double, ByVal WithCurrency As Boolean, ByVal MajorCurrency As String,
                                     ByVal MinorCurrency As String, ByVal Millions As Boolean) As String
            Dim cents As Long = CLng(Math.Round(Math.Abs(Amount) * 100, MidpointRounding.AwayFromZero))
            Dim major As Long = cents \ 100
            Dim minor As Long = cents Mod 100
            Dim cur As String = UCase(MajorCurrency & "")
            Dim lakhs As Boolean = Not Millions AndAlso (cur.Contains("RUPEE") OrElse cur.Contains("TAKA") OrElse cur = "RS" OrElse cur = "INR")
            Dim words As String = If(major = 0, "Zero", If(lakhs, Indian(major), Western(major)))
            If WithCurrency AndAlso Trim(MajorCurrency & "") <> "" Then words = Trim(MajorCurrency) & " " & words
            If Amount < 0 Then words = "Minus " & words
            If minor > 0 Then
                words &= " and " & Below1000(minor)
                If WithCurrency AndAlso Trim(MinorCurrency & "") <> "" Then words &= " " & Trim(MinorCurrency)
            End If
            Return words & " Only"
        End Function

        Private Function Indian(ByVal n As Long) As String
            Dim parts As New List(Of String)
            If n >= 10000000 Then parts.Add(Indian(n \ 10000000) & " Crore") : n = n Mod 10000000
            If n >= 100000 Then parts.Add(Below1000(n \ 100000) & " Lakh") : n = n Mod 100000
            If n >= 1000 Then parts.Add(Below1000(n \ 1000) & " Thousand") : n = n Mod 1000
            If n > 0 Then parts.Add(Below1000(n))
            Return String.Join(" ", parts)
        End Function

        Private Function Western(ByVal n As Long) As String
            Dim names() As String = {"", " Thousand", " Million", " Billion", " Trillion", " Quadrillion"}
            Dim parts As New List(Of String)
            Dim g As Integer = 0
            While n > 0
                If n Mod 1000 > 0 Then parts.Insert(0, Below1000(n Mod 1000) & names(g))
                n \= 1000
                g += 1
            End While
            Return String.Join(" ", parts)
        End Function

        Private Function Below1000(ByVal n As Long) As String
            Dim s As String = ""
            If n >= 100 Then s = Ones(CInt(n \ 100)) & " Hundred" : n = n Mod 100
            If n > 0 Then s &= If(s = "", "", " ") & If(n < 20, Ones(CInt(n)), Trim(Tens(CInt(n \ 10)) & " " & Ones(CInt(n Mod 10))))
            Return s
        End Function
    End Class
End Namespace
