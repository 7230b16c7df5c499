' Part of the SQL Server stand-in: the rest of the T-SQL functions the program uses — DATEADD/DATEDIFF/DATENAME/DATEPART,
' FORMAT (.NET format strings), QUOTENAME, REPLICATE, CHAR, SPACE, SUBSTRING, window functions (ROW_NUMBER() OVER),
' FOR XML PATH('') string aggregation, datetime arithmetic (GETDATE()-1, datetime + datetime) and CONVERT's date styles.

Namespace Engine
    Public Class DateAndStringFunctions
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Shared ReadOnly En As CultureInfo = CultureInfo.GetCultureInfo("en-US")
        Private Shared ReadOnly BaseDate As New Date(1900, 1, 1)

        Public Shared Sub RegisterStandIn()
            Dim b = Translator.Builtin
            b("QUOTENAME") = Function(tr, a, f) New TExpr($"tsql_quotename({a(0).Sql}, {If(a.Count > 1, a(1).Sql, "'['")})", SqlType.NVarChar(258))
            b("REPLICATE") = Function(tr, a, f) New TExpr($"tsql_replicate({a(0).Sql}, {a(1).Sql})", New SqlType(If(a(0).Type?.IsUnicode, "nvarchar", "varchar"), If(a(0).Type IsNot Nothing AndAlso a(0).Type.Length < 0, -1, 8000)))
            b("SPACE") = Function(tr, a, f) New TExpr($"tsql_replicate(' ', {a(0).Sql})", SqlType.VarChar(8000))
            b("CHAR") = Function(tr, a, f) New TExpr($"tsql_char({a(0).Sql})", New SqlType("char", 1))
            b("SUBSTRING") = Function(tr, a, f) New TExpr($"tsql_substring({a(0).Sql}, {a(1).Sql}, {a(2).Sql})", If(a(0).Type IsNot Nothing AndAlso a(0).Type.Family = TypeFamily.Str, New SqlType(If(a(0).Type.Name.StartsWith("n"), "nvarchar", "varchar"), a(0).Type.Length), SqlType.VarChar(8000)))
            b("FORMAT") = Function(tr, a, f) New TExpr($"tsql_format({a(0).Sql}, {Catalog.Lit(If(a(0).Type?.ToString, ""))}, {a(1).Sql}, {If(a.Count > 2, a(2).Sql, "NULL")})", SqlType.NVarChar(4000))
            b("ROUND") = Function(tr, a, f)
                             Dim t = a(0).Type
                             If t IsNot Nothing AndAlso t.Family = TypeFamily.Exact AndAlso Not t.Name.EndsWith("money") Then t = SqlType.Dec(38, t.Scale)
                             If t IsNot Nothing AndAlso (t.Family = TypeFamily.Int OrElse t.Family = TypeFamily.Bit) Then t = If(t.Name = "bigint", SqlType.BigInt, SqlType.Int)
                             Return New TExpr($"tsql_round({a(0).Sql}, {a(1).Sql}, {If(a.Count > 2, a(2).Sql, "0")})", t)
                         End Function
            Translator.MoreFunction.Add(AddressOf DateFunction)
            Translator.MoreFunction.Add(AddressOf Windowed)
            Translator.MoreArith = AddressOf DateArith
            Translator.MoreFor = AddressOf ForXml
            Conversions.DateStyles = AddressOf FormatStyle
            Builtins.StyledDate = AddressOf ParseStyled
            AddHandler Builtins.Registering, AddressOf Register
        End Sub

        Private Shared Sub Register(c As SqliteConnection)
            c.CreateFunction(Of Object, String, Object)("tsql_quotename", AddressOf QuoteName, True)
            c.CreateFunction(Of Object, Object, Object)("tsql_replicate", Function(s, n) If(s Is Nothing OrElse n Is Nothing OrElse System.Convert.ToInt64(n, Inv) < 0, Nothing, CObj(String.Concat(Enumerable.Repeat(Conversions.ToText(s), CInt(System.Convert.ToInt64(n, Inv)))))), True)
            ' Codes 128 to 159 give Unicode control characters here. SQL Server under a code page
            ' 1252 collation gives that code page's characters instead, so CHAR(128) is the euro
            ' sign there.
            c.CreateFunction(Of Object, Object)("tsql_char", Function(n) If(n Is Nothing OrElse System.Convert.ToInt64(n, Inv) < 0 OrElse System.Convert.ToInt64(n, Inv) > 255, Nothing, CObj(ChrW(CInt(System.Convert.ToInt64(n, Inv))).ToString)), True)
            c.CreateFunction(Of Object, Object, Object, Object)("tsql_substring", AddressOf Substring, True)
            c.CreateFunction(Of Object, String, String, String, Object)("tsql_format", AddressOf Format, True)
            c.CreateFunction(Of String, Object, Object, Object)("tsql_dateadd", AddressOf DateAdd, True)
            c.CreateFunction(Of String, Object, Object, Object)("tsql_datediff", AddressOf DateDiff, True)
            c.CreateFunction(Of String, Object, Object)("tsql_datename", Function(p, d) If(d Is Nothing, Nothing, CObj(DateName(p, ToDate(d)))), True)
            c.CreateFunction(Of String, Object, Object)("tsql_datepart", Function(p, d) If(d Is Nothing, Nothing, CObj(DatePart(p, ToDate(d)))), True)
            c.CreateFunction(Of Object, Object, Long, Object)("tsql_dtarith", AddressOf DtArith, True)
            c.CreateFunction(Of Object, Object)("tsql_xml", Function(s) If(s Is Nothing, Nothing, CObj(Conversions.ToText(s).Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace(vbCr, "&#x0D;"))), True)
        End Sub

        Private Shared Function Fail(ex As SqlServerException) As Exception
            Return Conversions.Raise(ex)
        End Function
        Private Shared Function ToDate(v As Object) As Date
            Return CDate(Conversions.Convert(v, SqlType.DateTime))
        End Function

        ' ---------------------------------------------------------------- strings
        Private Shared Function QuoteName(s As Object, q As String) As Object
            If s Is Nothing Then Return Nothing
            Dim t = Conversions.ToText(s)
            If t.Length > 128 Then Return Nothing
            Select Case If(q, "[")
                Case "[", "]" : Return "[" & t.Replace("]", "]]") & "]"
                Case """" : Return """" & t.Replace("""", """""") & """"
                Case "'" : Return "'" & t.Replace("'", "''") & "'"
                Case "(", ")" : Return "(" & t & ")"
                Case "<", ">" : Return "<" & t & ">"
                Case "{", "}" : Return "{" & t & "}"
                Case "`" : Return "`" & t & "`"
                Case Else : Return Nothing
            End Select
        End Function

        Private Shared Function Substring(s As Object, start As Object, len As Object) As Object
            If s Is Nothing OrElse start Is Nothing OrElse len Is Nothing Then Return Nothing
            Dim n = System.Convert.ToInt64(len, Inv)
            If n < 0 Then Throw Fail(New SqlServerException(537, "Invalid length parameter passed to the LEFT or SUBSTRING function.", 16, 1))
            Dim t = Conversions.ToText(s), a = System.Convert.ToInt64(start, Inv), e = a + n    ' characters a .. e-1 (1-based)
            a = Math.Max(a, 1) : e = Math.Min(e, t.Length + 1)
            Return If(e <= a, "", t.Substring(CInt(a - 1), CInt(e - a)))
        End Function

        ''' <summary>FORMAT(value, .NET format[, culture]): the value as its type gives it, formatted by .NET (us_english: en-US).</summary>
        Private Shared Function Format(v As Object, type As String, fmt As String, culture As String) As Object
            If v Is Nothing OrElse fmt Is Nothing Then Return Nothing
            Try
                Dim ci = If(String.IsNullOrEmpty(culture), En, CultureInfo.GetCultureInfo(culture))
                Dim t = Builtins.TypeOfName(type)
                Dim x = If(t Is Nothing, v, Conversions.Convert(v, t))
                ' This stub returns NULL for a string argument. SQL Server raises an error,
                ' because FORMAT's first argument may not be a character type.
                If TypeOf x Is String Then Return Nothing          ' FORMAT takes numbers and dates only
                Return CType(x, IFormattable).ToString(fmt, ci)
            Catch ex As Exception When Not TypeOf ex Is SqlServerException
                Return Nothing
            End Try
        End Function

        ' ---------------------------------------------------------------- dates
        Private Shared Function Part(p As String) As String
            Select Case p.ToLowerInvariant.Trim("["c, "]"c, "'"c)
                Case "year", "yy", "yyyy" : Return "year"
                Case "quarter", "qq", "q" : Return "quarter"
                Case "month", "mm", "m" : Return "month"
                Case "dayofyear", "dy", "y" : Return "dayofyear"
                Case "day", "dd", "d" : Return "day"
                Case "week", "wk", "ww" : Return "week"
                Case "weekday", "dw", "w" : Return "weekday"
                Case "hour", "hh" : Return "hour"
                Case "minute", "mi", "n" : Return "minute"
                Case "second", "ss", "s" : Return "second"
                Case "millisecond", "ms" : Return "millisecond"
                ' Unlike SQL Server, this stub has no microsecond, nanosecond, iso_week or
                ' tzoffset date parts, so those names end in error 155 here.
                Case Else : Return Nothing
            End Select
        End Function

        Private Shared Function DateAdd(p As String, n As Object, d As Object) As Object
            If n Is Nothing OrElse d Is Nothing Then Return Nothing
            Dim x = ToDate(d), k = System.Convert.ToDouble(n, Inv)
            Dim i = CInt(Math.Truncate(k))
            Try
                Select Case p
                    Case "year" : x = x.AddYears(i)
                    Case "quarter" : x = x.AddMonths(3 * i)
                    Case "month" : x = x.AddMonths(i)
                    Case "dayofyear", "day", "weekday" : x = x.AddDays(i)
                    Case "week" : x = x.AddDays(7 * i)
                    Case "hour" : x = x.AddHours(i)
                    Case "minute" : x = x.AddMinutes(i)
                    Case "second" : x = x.AddSeconds(i)
                    Case Else : x = x.AddMilliseconds(i)
                End Select
            Catch ex As ArgumentOutOfRangeException
                Throw Fail(New SqlServerException(517, "Adding a value to a 'datetime' column caused an overflow.", 16, 1))
            End Try
            Return Conversions.DateToStorage(x)
        End Function

        Private Shared Function DateDiff(p As String, a As Object, b As Object) As Object
            If a Is Nothing OrElse b Is Nothing Then Return Nothing
            Dim x = ToDate(a), y = ToDate(b)
            Dim r As Double
            Select Case p
                Case "year" : r = y.Year - x.Year
                Case "quarter" : r = (y.Year - x.Year) * 4 + (y.Month - 1) \ 3 - (x.Month - 1) \ 3
                Case "month" : r = (y.Year - x.Year) * 12 + y.Month - x.Month
                Case "dayofyear", "day", "weekday" : r = (y.Date - x.Date).TotalDays
                Case "week" : r = Math.Floor((y.Date - New Date(1899, 12, 31)).TotalDays / 7) - Math.Floor((x.Date - New Date(1899, 12, 31)).TotalDays / 7)
                Case "hour" : r = Math.Floor((y - y.Date).TotalHours) - Math.Floor((x - x.Date).TotalHours) + (y.Date - x.Date).TotalDays * 24
                Case "minute" : r = Math.Floor((y - y.Date).TotalMinutes) - Math.Floor((x - x.Date).TotalMinutes) + (y.Date - x.Date).TotalDays * 1440
                Case "second" : r = Math.Floor((y - y.Date).TotalSeconds) - Math.Floor((x - x.Date).TotalSeconds) + (y.Date - x.Date).TotalDays * 86400
                Case Else : r = Math.Floor((y - y.Date).TotalMilliseconds) - Math.Floor((x - x.Date).TotalMilliseconds) + (y.Date - x.Date).TotalDays * 86400000
            End Select
            If Math.Abs(r) > Integer.MaxValue Then Throw Fail(New SqlServerException(535, "The datediff function resulted in an overflow. The number of dateparts separating two date/time instances is too large. Try to use datediff with a less precise datepart.", 16, 0))
            Return CLng(r)
        End Function

        Private Shared Function DatePart(p As String, d As Date) As Long
            Select Case p
                Case "year" : Return d.Year
                Case "quarter" : Return (d.Month - 1) \ 3 + 1
                Case "month" : Return d.Month
                Case "dayofyear" : Return d.DayOfYear
                Case "day" : Return d.Day
                ' Weeks here always start on Sunday, and weekday counts Sunday as 1. SQL Server
                ' takes both from SET DATEFIRST, which this stub never reads.
                Case "week" : Return CLng(Math.Floor((d.DayOfYear - 1 + CInt(New Date(d.Year, 1, 1).DayOfWeek)) / 7)) + 1
                Case "weekday" : Return CInt(d.DayOfWeek) + 1
                Case "hour" : Return d.Hour
                Case "minute" : Return d.Minute
                Case "second" : Return d.Second
                Case Else : Return d.Millisecond
            End Select
        End Function

        Private Shared Function DateName(p As String, d As Date) As String
            Select Case p
                Case "month" : Return d.ToString("MMMM", En)
                Case "weekday" : Return d.ToString("dddd", En)
                Case Else : Return DatePart(p, d).ToString(Inv)
            End Select
        End Function

        ''' <summary>DATEADD/DATEDIFF/DATENAME/DATEPART: the first argument is a date part, not an expression.</summary>
        Private Shared Function DateFunction(tr As Translator, f As FunctionCall, sc As Scope) As TExpr
            If f.CallTarget IsNot Nothing OrElse f.OverClause IsNot Nothing Then Return Nothing
            Dim name = f.FunctionName.Value.ToUpperInvariant
            Dim argc = ArgCount(name)
            If argc = 0 Then Return Nothing
            If f.Parameters.Count <> argc Then Throw New SqlServerException(174, $"The {name.ToLowerInvariant} function requires {argc} argument(s).", 15, 1, True)
            Dim p = Part(Translator.TextOf(f.Parameters(0)))
            If p Is Nothing Then Throw New SqlServerException(155, $"'{Translator.TextOf(f.Parameters(0))}' is not a recognized {name.ToLowerInvariant} option.", 15, 1, True)
            Dim args = f.Parameters.Skip(1).Select(Function(x) tr.Expr(x, sc)).ToList
            Dim dt = Function(e As TExpr) tr.Coerce(e, If(e.Type IsNot Nothing AndAlso e.Type.Family = TypeFamily.DateTime, e.Type, SqlType.DateTime), False).Sql
            Dim lit = Catalog.Lit(p)
            Select Case name
                Case "DATEADD"
                    Dim t = If(args(1).Type IsNot Nothing AndAlso args(1).Type.Family = TypeFamily.DateTime, args(1).Type, SqlType.DateTime)
                    Return tr.Coerce(New TExpr($"tsql_dateadd({lit}, {args(0).Sql}, {dt(args(1))})", SqlType.DateTime), t, False)
                Case "DATEDIFF" : Return New TExpr($"tsql_datediff({lit}, {dt(args(0))}, {dt(args(1))})", SqlType.Int)
                Case "DATENAME" : Return New TExpr($"tsql_datename({lit}, {dt(args(0))})", SqlType.NVarChar(30))
                Case Else : Return New TExpr($"tsql_datepart({lit}, {dt(args(0))})", SqlType.Int)
            End Select
        End Function
        Private Shared Function ArgCount(name As String) As Integer
            Return If(name = "DATEADD" OrElse name = "DATEDIFF", 3, If(name = "DATENAME" OrElse name = "DATEPART", 2, 0))
        End Function

        ''' <summary>datetime +/- number (days) and datetime + datetime, as SQL Server does them (the result is datetime).</summary>
        Private Shared Function DateArith(tr As Translator, a As TExpr, b As TExpr, op As BinaryExpressionType) As TExpr
            Dim isDt = Function(e As TExpr) e.Type IsNot Nothing AndAlso e.Type.Family = TypeFamily.DateTime
            For Each e In {a, b}
                If e.Type IsNot Nothing AndAlso (e.Type.Name = "date" OrElse e.Type.Name = "time") Then
                    Dim o = If(e Is a, b, a)
                    Throw New SqlServerException(206, $"Operand type clash: {e.Type.Name} is incompatible with {If(o.Type?.Name, "int")}", 16, 2, True)
                End If
            Next
            If op <> BinaryExpressionType.Add AndAlso op <> BinaryExpressionType.Subtract Then
                Throw New SqlServerException(8117, $"Operand data type datetime is invalid for {If(op = BinaryExpressionType.Multiply, "multiply", If(op = BinaryExpressionType.Divide, "divide", "modulo"))} operator.", 16, 1, True)
            End If
            If Not isDt(b) AndAlso b.Type IsNot Nothing AndAlso b.Type.Family = TypeFamily.Str Then b = tr.Coerce(b, SqlType.DateTime, False)
            If Not isDt(a) AndAlso a.Type IsNot Nothing AndAlso a.Type.Family = TypeFamily.Str Then a = tr.Coerce(a, SqlType.DateTime, False)
            Dim r = New TExpr($"tsql_dtarith({a.Sql}, {b.Sql}, {If(op = BinaryExpressionType.Add, 1, -1)})", SqlType.DateTime)
            If a.IsConst AndAlso b.IsConst Then Return Translator.Constant(Conversions.Convert(DtArith(SqlType.DateTime.ToStorage(a.Value), SqlType.DateTime.ToStorage(b.Value), If(op = BinaryExpressionType.Add, 1, -1)), SqlType.DateTime), SqlType.DateTime)
            Return r
        End Function
        Private Shared Function DtArith(a As Object, b As Object, sign As Long) As Object
            If a Is Nothing OrElse b Is Nothing OrElse TypeOf a Is DBNull OrElse TypeOf b Is DBNull Then Return Nothing
            Dim days = Function(v As Object) If(TypeOf v Is String, (ToDate(v) - BaseDate).TotalDays, System.Convert.ToDouble(v, Inv))
            Dim r = days(a) + sign * days(b)
            If r < -53690 OrElse r > 2958463 Then Throw Fail(New SqlServerException(517, "Adding a value to a 'datetime' column caused an overflow.", 16, 1))
            Return Conversions.DateToStorage(BaseDate.AddMilliseconds(Math.Round(r * 86400000)))
        End Function

        ' ---------------------------------------------------------------- ROW_NUMBER() OVER, aggregates OVER
        Private Shared Function Windowed(tr As Translator, f As FunctionCall, sc As Scope) As TExpr
            If f.OverClause Is Nothing OrElse f.CallTarget IsNot Nothing Then Return Nothing
            Dim name = f.FunctionName.Value.ToUpperInvariant
            Dim e As TExpr
            Select Case name
                Case "ROW_NUMBER", "RANK", "DENSE_RANK" : e = New TExpr(name.ToLowerInvariant & "()", SqlType.BigInt)
                Case Else
                    If Not Translator.Builtin.ContainsKey(name) Then Return Nothing
                    e = Translator.Builtin(name)(tr, f.Parameters.Select(Function(p) tr.Expr(p, sc)).ToList, f)
            End Select
            Dim o = f.OverClause, parts As New List(Of String)
            If o.Partitions.Count > 0 Then parts.Add("PARTITION BY " & String.Join(", ", o.Partitions.Select(Function(p) tr.Expr(p, sc).Sql)))
            If o.OrderByClause IsNot Nothing Then
                parts.Add("ORDER BY " & String.Join(", ", o.OrderByClause.OrderByElements.Select(Function(x)
                                                                                                  Dim k = tr.Expr(x.Expression, sc)
                                                                                                  Return k.Sql & If(k.Type IsNot Nothing AndAlso k.Type.Family = TypeFamily.Str, " COLLATE CI", "") & If(x.SortOrder = SortOrder.Descending, " DESC", "")
                                                                                              End Function)))
            End If
            ' The window frame (ROWS/RANGE BETWEEN ... AND ...), which SQLite writes as T-SQL does.
            Dim w = o.WindowFrameClause
            If w IsNot Nothing Then
                Dim bound = Function(d As WindowDelimiter)
                                Select Case d.WindowDelimiterType
                                    Case WindowDelimiterType.UnboundedPreceding : Return "UNBOUNDED PRECEDING"
                                    Case WindowDelimiterType.UnboundedFollowing : Return "UNBOUNDED FOLLOWING"
                                    Case WindowDelimiterType.CurrentRow : Return "CURRENT ROW"
                                    Case WindowDelimiterType.ValuePreceding : Return tr.Expr(d.OffsetValue, sc).Sql & " PRECEDING"
                                    Case Else : Return tr.Expr(d.OffsetValue, sc).Sql & " FOLLOWING"
                                End Select
                            End Function
                parts.Add(If(w.WindowFrameType = WindowFrameType.Rows, "ROWS ", "RANGE ") & If(w.Bottom Is Nothing, bound(w.Top), "BETWEEN " & bound(w.Top) & " AND " & bound(w.Bottom)))
            End If
            Return New TExpr(e.Sql & " OVER (" & String.Join(" ", parts) & ")", e.Type)
        End Function

        ' ---------------------------------------------------------------- FOR XML PATH
        ''' <summary>SELECT ... FOR XML PATH('x'): the rows as one string; with PATH('') and unnamed columns just their text, joined.</summary>
        Private Shared Function ForXml(tr As Translator, q As QuerySpecification, r As Translated) As Translated
            Dim x = TryCast(q.ForClause, XmlForClause)
            Dim path = x?.Options.FirstOrDefault(Function(o) o.OptionKind = XmlForClauseOptions.Path)
            ' Only PATH mode is handled, and its TYPE and ROOT options are ignored. SQL Server
            ' also supports RAW, AUTO and EXPLICIT, returns xml under TYPE and wraps the output
            ' under ROOT.
            If path Is Nothing Then Throw SqlServerException.Unsupported("this FOR clause")
            Dim row = If(path.Value Is Nothing, "row", path.Value.Value)
            Dim cols = r.Columns.Select(Function(c)
                                            Dim v = $"coalesce(tsql_xml({Catalog.Q(c.SqlAlias)}), '')"
                                            Return If(c.Name = "" OrElse c.Name = "*", v, $"CASE WHEN {Catalog.Q(c.SqlAlias)} IS NULL THEN '' ELSE '<{c.Name}>' || {v} || '</{c.Name}>' END")
                                        End Function)
            Dim one = String.Join(" || ", cols)
            If row <> "" Then one = $"'<{row}>' || {one} || '</{row}>'"
            Dim res As New Translated With {.Sql = $"SELECT group_concat({one}, '') AS {Catalog.Q("XML_F52E2B61-18A1-11d1-B105-00805F49916B")} FROM ({r.Sql})"}
            res.Columns.Add(New OutColumn With {.Name = "XML_F52E2B61-18A1-11d1-B105-00805F49916B", .SqlAlias = "XML_F52E2B61-18A1-11d1-B105-00805F49916B", .Type = SqlType.NVarChar(-1)})
            Return res
        End Function

        ' ---------------------------------------------------------------- CONVERT styles
        Private Shared Function FormatStyle(d As Date, style As Integer) As String
            Dim y4 = style >= 100 OrElse style = 20 OrElse style = 21 OrElse style = 23 OrElse style = 24
            Dim y = If(y4 OrElse style = 9 OrElse style = 13, "yyyy", "yy")
            Select Case style Mod 100
                Case 1 : Return d.ToString($"MM/dd/{y}", Inv)
                Case 2 : Return d.ToString($"{y}.MM.dd", Inv)
                Case 3 : Return d.ToString($"dd/MM/{y}", Inv)
                Case 4 : Return d.ToString($"dd.MM.{y}", Inv)
                Case 5 : Return d.ToString($"dd-MM-{y}", Inv)
                Case 6 : Return d.ToString($"dd MMM {y}", Inv)
                Case 7 : Return d.ToString($"MMM dd, {y}", Inv)
                Case 8, 24 : Return d.ToString("HH:mm:ss", Inv)
                Case 9 : Return d.ToString("MMM", Inv) & " " & d.Day.ToString.PadLeft(2) & " " & d.Year & " " & (If(d.Hour Mod 12 = 0, 12, d.Hour Mod 12)).ToString.PadLeft(2) & d.ToString(":mm:ss:fff", Inv) & If(d.Hour < 12, "AM", "PM")
                Case 10 : Return d.ToString($"MM-dd-{y}", Inv)
                Case 11 : Return d.ToString($"{y}/MM/dd", Inv)
                Case 12 : Return d.ToString($"{y}MMdd", Inv)
                Case 13 : Return d.ToString("dd MMM yyyy HH:mm:ss:fff", Inv)
                Case 14 : Return d.ToString("HH:mm:ss:fff", Inv)
                Case 20 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
                Case 23 : Return d.ToString("yyyy-MM-dd", Inv)
                Case 26, 27 : Return d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv)
                ' An unknown style falls back to the storage format here. SQL Server rejects an
                ' invalid style for datetime-to-string conversion with error 281.
                Case Else : Return d.ToString(Conversions.StorageDateFormat, Inv)
            End Select
        End Function

        ''' <summary>CONVERT(datetime, text, style): day-first styles read d/m/y; the others as SQL Server reads any date.</summary>
        Private Shared Function ParseStyled(s As String, style As Integer) As Object
            ' Styles with a two-digit year first, such as 2 (yy.mm.dd) and 11 (yy/mm/dd), fall
            ' through to ParseDate. With a short first part it reads the date month first, unlike
            ' SQL Server, which reads those styles year first.
            Select Case style Mod 100
                Case 3, 4, 5, 6, 13
                    Dim m = Regex.Match(s.Trim, "^(\d{1,2})[/.\-](\d{1,2})[/.\-](\d{2,4})(.*)$")
                    If m.Success Then Return Conversions.ParseDate($"{m.Groups(2).Value}/{m.Groups(1).Value}/{m.Groups(3).Value}{m.Groups(4).Value}")
            End Select
            Return Conversions.ParseDate(s)
        End Function
    End Class
End Namespace
