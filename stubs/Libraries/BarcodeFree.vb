' Stand-in for BarcodeFree (Code128): turns text into the string a Code 128 barcode font prints
' (the common free "Code 128" font layout: values 0-94 as Chr(32..126), 95-106 as Chr(200..211),
' Start B 209, Start C 210, Code C 204, Code B 205, Stop 211), switching to set C for digit runs.
Namespace BarcodeFree
    Public Class Code128

        Public Function Encode(ByVal Text As String) As String
            If String.IsNullOrEmpty(Text) OrElse Text.Any(Function(ch) AscW(ch) < 32 OrElse AscW(ch) > 126) Then Return ""
            Dim codes As New List(Of Integer)
            Dim i As Integer = 0
            Dim setB As Boolean = True
            While i < Text.Length
                If setB Then
                    ' Set C pays off for 4 digits at the start or end, else for 6 digits.
                    Dim need As Integer = If(i = 0 OrElse i + 4 = Text.Length, 4, 6)
                    If Digits(Text, i, need) Then
                        codes.Add(If(i = 0, 105, 99))
                        setB = False
                    ElseIf i = 0 Then
                        codes.Add(104)
                    End If
                End If
                If Not setB Then
                    If Digits(Text, i, 2) Then
                        codes.Add(CInt(Text.Substring(i, 2)))
                        i += 2
                    Else
                        codes.Add(100)
                        setB = True
                    End If
                End If
                If setB Then
                    codes.Add(AscW(Text(i)) - 32)
                    i += 1
                End If
            End While
            Dim check As Integer = codes(0)
            For n As Integer = 1 To codes.Count - 1
                check = (check + n * codes(n)) Mod 103
            Next
            codes.Add(check)
            codes.Add(106)
            Return String.Concat(codes.Select(Function(v) ChrW(If(v < 95, v + 32, v + 105))))
        End Function

        Private Shared Function Digits(ByVal s As String, ByVal start As Integer, ByVal count As Integer) As Boolean
            If start + count > s.Length Then Return False
            For n As Integer = start To start + count - 1
                If Not Char.IsDigit(s(n)) OrElse s(n) > "9"c Then Return False
            Next
            Return True
        End Function
    End Class
End Namespace
