' Part of the SQL Server stand-in: what each SQLite connection gets to behave as SQL Server — the collation
' SQL_Latin1_General_CP1_CI_AS, LIKE with [] classes, and the functions the translated SQL calls (tsql_*).

Namespace Engine
    Public Module Builtins
        Private ReadOnly Cmp As CompareInfo = CultureInfo.InvariantCulture.CompareInfo
        Private ReadOnly LikeCache As New ConcurrentDictionary(Of String, Regex)
        Private ReadOnly TypeCache As New ConcurrentDictionary(Of String, SqlType)

        ''' <summary>Case-insensitive comparison, trailing spaces ignored, as SQL_Latin1_General_CP1_CI_AS.</summary>
        Public Function CompareCI(a As String, b As String) As Integer
            Return Cmp.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth)
        End Function

        Private Function Null(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Public Function TypeOfName(name As String) As SqlType
            If String.IsNullOrEmpty(name) Then Return Nothing
            Return TypeCache.GetOrAdd(name, Function(n) SqlType.Parse(n))
        End Function

        ''' <summary>T-SQL LIKE: % _ [abc] [a-z] [^a], case-insensitive.</summary>
        Public Function SqlLike(value As Object, pattern As Object, Optional escape As String = Nothing) As Object
            If Null(value) OrElse Null(pattern) Then Return DBNull.Value
            Dim key = CStr(pattern) & ChrW(0) & escape
            Dim rx = LikeCache.GetOrAdd(key, Function(k)
                                                 Dim p = CStr(pattern), sb As New StringBuilder("^")
                                                 Dim i = 0
                                                 While i < p.Length
                                                     Dim ch = p(i)
                                                     If escape IsNot Nothing AndAlso ch = escape(0) AndAlso i + 1 < p.Length Then
                                                         sb.Append(Regex.Escape(p(i + 1))) : i += 2 : Continue While
                                                     End If
                                                     Select Case ch
                                                         Case "%"c : sb.Append(".*")
                                                         Case "_"c : sb.Append(".")
                                                         Case "["c
                                                             Dim e = p.IndexOf("]"c, i + 1)
                                                             If e < 0 Then sb.Append("\[") Else sb.Append("[" & p.Substring(i + 1, e - i - 1).Replace("\", "\\").Replace("^", If(p(i + 1) = "^"c, "^", "\^")) & "]") : i = e
                                                         Case Else : sb.Append(Regex.Escape(ch))
                                                     End Select
                                                     i += 1
                                                 End While
                                                 Return New Regex(sb.Append(" *$").ToString, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant)
                                             End Function)
            Return If(rx.IsMatch(Conversions.ToText(value)), 1L, 0L)
        End Function

        ''' <summary>CAST/CONVERT and implicit conversions at run time: the value as kept for fromType, as kept for toType.</summary>
        Public Function Cvt(v As Object, fromType As String, toType As String, style As Long, assign As Long) As Object
            If Null(v) Then Return DBNull.Value
            Try
                Dim f = TypeOfName(fromType), t = TypeOfName(toType)
                If f IsNot Nothing Then v = Conversions.Convert(v, f)
                If style >= 0 AndAlso t.Family = TypeFamily.Str AndAlso TypeOf v Is Date Then v = Conversions.FormatDate(CDate(v), CInt(style))
                If style >= 0 AndAlso t.Family = TypeFamily.DateTime AndAlso TypeOf v Is String AndAlso StyledDate IsNot Nothing Then v = StyledDate(CStr(v), CInt(style))
                Return t.ToStorage(Conversions.Convert(v, t, assign <> 0))
            Catch ex As SqlServerException
                Throw Conversions.Raise(ex)
            End Try
        End Function
        ''' <summary>CONVERT(datetime, string, style) for styles that read the string differently (added with the functions).</summary>
        Public StyledDate As Func(Of String, Integer, Object)

        Public Function Div(a As Object, b As Object, intDiv As Long) As Object
            If Null(a) OrElse Null(b) Then Return DBNull.Value
            If intDiv <> 0 AndAlso TypeOf a Is Long AndAlso TypeOf b Is Long Then
                If CLng(b) = 0 Then Throw Conversions.Raise(New SqlServerException(8134, "Divide by zero error encountered.", 16, 1))
                Return CLng(a) \ CLng(b)
            End If
            Dim y = System.Convert.ToDouble(b, CultureInfo.InvariantCulture)
            If y = 0 Then Throw Conversions.Raise(New SqlServerException(8134, "Divide by zero error encountered.", 16, 1))
            ' Any division other than of two Long values goes through Double, so 1.0/3 or a
            ' decimal operand gives a float here, unlike SQL Server, where decimal operands give a
            ' decimal result with its own precision and scale.
            Dim r = System.Convert.ToDouble(a, CultureInfo.InvariantCulture) / y
            If intDiv <> 0 Then Return CLng(Math.Truncate(r))
            Return r
        End Function

        Public Function CharIndex(find As Object, s As Object, start As Long) As Object
            If Null(find) OrElse Null(s) Then Return DBNull.Value
            Dim st = CInt(Math.Max(1, start)) - 1, str = Conversions.ToText(s)
            If st >= str.Length Then Return 0L
            Return CLng(Cmp.IndexOf(str, Conversions.ToText(find), st, CompareOptions.IgnoreCase) + 1)
        End Function

        Public Function Replace(s As Object, find As Object, repl As Object) As Object
            If Null(s) OrElse Null(find) OrElse Null(repl) Then Return DBNull.Value
            Dim f = Conversions.ToText(find)
            If f = "" Then Return Conversions.ToText(s)
            Return Regex.Replace(Conversions.ToText(s), Regex.Escape(f), Conversions.ToText(repl).Replace("$", "$$"), RegexOptions.IgnoreCase Or RegexOptions.CultureInvariant)
        End Function

        Public Function Round(x As Object, n As Long, trunc As Long) As Object
            If Null(x) Then Return DBNull.Value
            Dim d = System.Convert.ToDecimal(x, CultureInfo.InvariantCulture), f = CDec(Math.Pow(10, Math.Abs(n)))
            If n < 0 Then d /= f
            Dim r = If(trunc <> 0, Decimal.Truncate(d * If(n > 0, f, 1D)) / If(n > 0, f, 1D), Math.Round(d, CInt(Math.Max(0, n)), MidpointRounding.AwayFromZero))
            If n < 0 Then r = Math.Round(r, 0, MidpointRounding.AwayFromZero) * f
            If TypeOf x Is Long Then Return CLng(r)
            ' Any argument but a Long comes back as a Double, unlike SQL Server, where ROUND
            ' returns the type of its argument, so a decimal stays decimal.
            Return CDbl(r)
        End Function

        Public Function IsNumeric(x As Object) As Long
            If Null(x) Then Return 0
            If Not TypeOf x Is String Then Return 1
            Dim d As Double
            ' Parsing uses the invariant culture, whose currency symbol is not '$', so '$12' or a
            ' lone '-' gives 0 here, unlike SQL Server, where ISNUMERIC returns 1 for both.
            Return If(Double.TryParse(CStr(x).Trim, NumberStyles.Float Or NumberStyles.AllowThousands Or NumberStyles.AllowCurrencySymbol, CultureInfo.InvariantCulture, d), 1, 0)
        End Function

        ''' <summary>GETDATE's value: one for each statement, as SQL Server evaluates it once a statement (set by Executor.Run).</summary>
        <ThreadStatic> Public StatementNow As Date

        Public Sub Register(c As SqliteConnection)
            c.CreateCollation("CI", AddressOf CompareCI)
            c.CreateFunction(Of Object, Object, Object)("like", Function(p, v) SqlLike(v, p), True)
            c.CreateFunction(Of Object, Object, String, Object)("like", Function(p, v, e) SqlLike(v, p, e), True)
            c.CreateFunction(Of Object, String, String, Long, Long, Object)("tsql_cvt", AddressOf Cvt, True)
            c.CreateFunction(Of Object, Object, Long, Object)("tsql_div", AddressOf Div, True)
            c.CreateFunction(Of Object, Object, Long, Object)("tsql_charindex", AddressOf CharIndex, True)
            c.CreateFunction(Of Object, Object, Object, Object)("tsql_replace", AddressOf Replace, True)
            c.CreateFunction(Of Object, Long, Long, Object)("tsql_round", AddressOf Round, True)
            c.CreateFunction(Of Object, Long)("tsql_isnumeric", AddressOf IsNumeric, True)
            c.CreateFunction(Of String)("tsql_now", Function() Conversions.DateToStorage(If(StatementNow = Nothing, Date.Now, StatementNow)), False)
            c.CreateFunction(Of String)("tsql_newid", Function() Guid.NewGuid.ToString.ToUpperInvariant, False)
            RaiseEvent Registering(c)
        End Sub
        ''' <summary>More functions (added with the rest of T-SQL) register themselves here.</summary>
        Public Event Registering(c As SqliteConnection)
    End Module
End Namespace
