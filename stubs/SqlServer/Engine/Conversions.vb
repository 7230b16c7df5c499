' Part of the SQL Server stand-in: conversions between values as SQL Server does them (CAST, implicit conversions, storage).

Namespace Engine
    Public Module Conversions
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Public Const StorageDateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
        Private ReadOnly BaseDate As New Date(1900, 1, 1)

        <ThreadStatic> Private raised As SqlServerException

        ''' <summary>Throws a SQL Server error from inside a SQLite function call; FromSqlite picks it up again.</summary>
        Public Function Raise(ex As SqlServerException) As Exception
            raised = ex
            Return ex
        End Function
        Public Function TakeRaised() As SqlServerException
            Dim r = raised : raised = Nothing : Return r
        End Function

        Public Function DateToStorage(d As Date) As String
            Return d.ToString(StorageDateFormat, Inv)
        End Function

        Private Function SourceName(v As Object) As String
            Select Case True
                Case TypeOf v Is String : Return "varchar"
                Case TypeOf v Is Double : Return "float"
                Case TypeOf v Is Decimal : Return "numeric"
                Case TypeOf v Is Date : Return "datetime"
                Case TypeOf v Is Byte() : Return "varbinary"
                Case Else : Return "int"
            End Select
        End Function

        Private Function Overflow(v As Object, t As SqlType) As SqlServerException
            Return New SqlServerException(8115, $"Arithmetic overflow error converting {SourceName(v)} to data type {t.Name}.", 16, 1, True)
        End Function

        ''' <summary>Converts v (any CLR value, or a value as SQLite keeps it) to the CLR value of type t.</summary>
        ''' <param name="assign">True when the value goes into a column: too long a string fails instead of being cut.</param>
        Public Function Convert(v As Object, t As SqlType, Optional assign As Boolean = False) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Select Case t.Family
                Case TypeFamily.Int
                    Dim d As Decimal
                    If TypeOf v Is String Then
                        Dim s = CStr(v).Trim
                        If s = "" Then d = 0 Else If Not Decimal.TryParse(s, NumberStyles.AllowLeadingSign, Inv, d) Then Throw New SqlServerException(245, $"Conversion failed when converting the varchar value '{v}' to data type {t.Name}.", 16, 1, True)
                    ElseIf TypeOf v Is Date Then
                        d = CDec(Math.Round((CDate(v) - BaseDate).TotalDays))
                    ElseIf TypeOf v Is Byte() Then
                        ' A binary value is summed whole here, so one longer than the target type
                        ' overflows into error 8115; SQL Server instead keeps only the rightmost
                        ' bytes the type can hold.
                        d = 0 : For Each b In CType(v, Byte()) : d = d * 256 + b : Next
                    ElseIf TypeOf v Is Boolean Then
                        d = If(CBool(v), 1, 0)
                    ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then
                        Dim f = CDbl(v)
                        If Math.Abs(f) > 9.2E+18 Then Throw Overflow(v, t)
                        d = CDec(Math.Truncate(f))
                    Else
                        d = Decimal.Truncate(System.Convert.ToDecimal(v, Inv))
                    End If
                    Try
                        Select Case t.Name
                            Case "int" : Return CInt(d)
                            Case "bigint" : Return CLng(d)
                            Case "smallint" : Return CShort(d)
                            Case Else : Return CByte(d)
                        End Select
                    Catch ex As OverflowException
                        Throw Overflow(v, t)
                    End Try
                Case TypeFamily.Exact
                    Dim d As Decimal
                    If TypeOf v Is String Then
                        If Not Decimal.TryParse(CStr(v).Trim, NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint Or NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite, Inv, d) Then
                            Throw New SqlServerException(8114, $"Error converting data type varchar to {t.Name}.", 16, 5, True)
                        End If
                    ElseIf TypeOf v Is Date Then
                        d = CDec((CDate(v) - BaseDate).TotalDays)
                    ElseIf TypeOf v Is Boolean Then
                        d = If(CBool(v), 1, 0)
                    Else
                        Try
                            d = System.Convert.ToDecimal(v, Inv)
                        Catch ex As OverflowException
                            Throw Overflow(v, t)
                        End Try
                    End If
                    d = Math.Round(d, t.Scale, MidpointRounding.AwayFromZero) + New Decimal(0, 0, 0, False, CByte(Math.Min(28, t.Scale)))   ' keeps the type's scale (5 as numeric(18,2) is 5.00)
                    If Math.Abs(d) >= CDec(Math.Pow(10, Math.Min(28, t.Precision - t.Scale))) AndAlso t.Precision - t.Scale < 29 Then Throw Overflow(v, t)
                    Return d
                Case TypeFamily.Float
                    Dim f As Double
                    If TypeOf v Is String Then
                        Dim s = CStr(v).Trim
                        If s = "" Then f = 0 Else If Not Double.TryParse(s, NumberStyles.Float, Inv, f) Then Throw New SqlServerException(8114, $"Error converting data type varchar to {t.Name}.", 16, 5, True)
                    ElseIf TypeOf v Is Date Then
                        f = (CDate(v) - BaseDate).TotalDays
                    ElseIf TypeOf v Is Boolean Then
                        f = If(CBool(v), 1, 0)
                    Else
                        f = System.Convert.ToDouble(v, Inv)
                    End If
                    If t.Name = "real" Then Return CSng(f)
                    Return f
                Case TypeFamily.Bit
                    If TypeOf v Is Boolean Then Return v
                    If TypeOf v Is String Then
                        Dim s = CStr(v).Trim
                        If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return True
                        If s.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse s = "" Then Return False
                        Dim f As Double
                        If Not Double.TryParse(s, NumberStyles.Float, Inv, f) Then Throw New SqlServerException(245, $"Conversion failed when converting the varchar value '{v}' to data type bit.", 16, 1, True)
                        Return f <> 0
                    End If
                    Return System.Convert.ToDouble(v, Inv) <> 0
                Case TypeFamily.DateTime
                    Dim d As Date
                    If TypeOf v Is Date Then
                        d = CDate(v)
                    ElseIf TypeOf v Is String Then
                        d = ParseDate(CStr(v))
                    ElseIf TypeOf v Is TimeSpan Then
                        d = BaseDate + CType(v, TimeSpan)
                    ElseIf TypeOf v Is DateTimeOffset Then
                        d = CType(v, DateTimeOffset).DateTime
                    Else
                        ' In this stub, a number becomes days after 1900-01-01 for every
                        ' DateTime-family target. SQL Server allows that only for datetime and
                        ' smalldatetime, and rejects int to date, time or datetime2 as an explicit
                        ' conversion that is not allowed.
                        d = BaseDate.AddDays(System.Convert.ToDouble(v, Inv))
                    End If
                    Select Case t.Name
                        Case "date" : Return d.Date
                        Case "time" : Return d.TimeOfDay
                        Case "smalldatetime" : Return New Date(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0).AddMinutes(If(d.Second >= 30, 1, 0))
                        ' This stub cuts datetime to whole milliseconds and leaves the 1753 lower
                        ' bound unchecked. SQL Server rounds datetime to steps of 1/300 second
                        ' (.000, .003, .007) and rejects earlier years with error 242.
                        Case "datetime" : Return New Date(d.Ticks - d.Ticks Mod TimeSpan.TicksPerMillisecond)
                        Case Else : Return d
                    End Select
                Case TypeFamily.Binary
                    Dim b As Byte()
                    If TypeOf v Is Byte() Then
                        b = v
                    ElseIf TypeOf v Is String Then
                        ' Every string is encoded as Latin-1 here, with no nvarchar case. SQL
                        ' Server converts nvarchar to binary as UTF-16LE, so N'a' gives 0x6100
                        ' there but 0x61 here.
                        b = Encoding.Latin1.GetBytes(CStr(v))
                    ElseIf TypeOf v Is Guid Then
                        b = CType(v, Guid).ToByteArray
                    Else
                        b = BitConverter.GetBytes(System.Convert.ToInt64(v, Inv)) : Array.Reverse(b)
                        If TypeOf v Is Integer Then b = b.Skip(4).ToArray
                    End If
                    If t.Length > 0 AndAlso b.Length > t.Length Then
                        If assign Then Throw New SqlServerException(8152, "String or binary data would be truncated.", 16, 14)
                        b = b.Take(t.Length).ToArray
                    End If
                    If t.Name = "binary" AndAlso t.Length > b.Length Then ReDim Preserve b(t.Length - 1)
                    Return b
                Case TypeFamily.Guid
                    If TypeOf v Is Guid Then Return v
                    If TypeOf v Is Byte() Then Return New Guid(CType(v, Byte()))
                    Dim g As Guid
                    If Not Guid.TryParse(CStr(v).Trim, g) Then Throw New SqlServerException(8169, "Conversion failed when converting from a character string to uniqueidentifier.", 16, 2, True)
                    Return g
                Case Else
                    Dim s = ToText(v)
                    If t.Length > 0 AndAlso s.Length > t.Length Then
                        If assign AndAlso s.Substring(t.Length).Trim <> "" Then Throw New SqlServerException(8152, "String or binary data would be truncated.", 16, 14)
                        s = s.Substring(0, t.Length)
                    End If
                    If (t.Name = "char" OrElse t.Name = "nchar") AndAlso s.Length < t.Length Then s = s.PadRight(t.Length)
                    Return s
            End Select
        End Function

        ''' <summary>A value as text the way CAST(x AS varchar) writes it (style 0).</summary>
        Public Function ToText(v As Object) As String
            Select Case True
                Case TypeOf v Is String : Return CStr(v)
                Case TypeOf v Is Date : Return FormatDate(CDate(v), 0)
                Case TypeOf v Is Boolean : Return If(CBool(v), "1", "0")
                Case TypeOf v Is Decimal : Return CDec(v).ToString(Inv)
                Case TypeOf v Is Double, TypeOf v Is Single : Return FloatText(CDbl(v))
                Case TypeOf v Is Byte() : Return Encoding.Latin1.GetString(CType(v, Byte()))
                Case TypeOf v Is Guid : Return v.ToString.ToUpperInvariant
                Case TypeOf v Is TimeSpan : Return CType(v, TimeSpan).ToString("hh\:mm\:ss\.fffffff")
                Case Else : Return System.Convert.ToString(v, Inv)
            End Select
        End Function

        ''' <summary>float as SQL Server writes it in CAST(... AS varchar): at most 6 significant digits.</summary>
        Public Function FloatText(f As Double) As String
            If f = 0 Then Return "0"
            Dim e = CInt(Math.Floor(Math.Log10(Math.Abs(f))))
            If e >= 6 OrElse e < -4 Then
                Dim m = f / Math.Pow(10, e)
                If Math.Abs(Math.Round(m, 5)) >= 10 Then m /= 10 : e += 1
                Return Math.Round(m, 5).ToString("0.#####", Inv) & "e" & If(e < 0, "-", "+") & Math.Abs(e).ToString("000")
            End If
            Return Math.Round(f, Math.Max(0, 5 - e), MidpointRounding.AwayFromZero).ToString("0.#####", Inv)
        End Function

        ''' <summary>Date as CONVERT(varchar, d, style) writes it; the styles beyond 0 are added with the functions.</summary>
        Public Function FormatDate(d As Date, style As Integer) As String
            Select Case style
                Case 0, 100
                    Return d.ToString("MMM", Inv) & " " & d.Day.ToString.PadLeft(2) & " " & d.Year & " " &
                           (If(d.Hour Mod 12 = 0, 12, d.Hour Mod 12)).ToString.PadLeft(2) & ":" & d.ToString("mm", Inv) & If(d.Hour < 12, "AM", "PM")
                Case 120 : Return d.ToString("yyyy-MM-dd HH:mm:ss", Inv)
                Case 121 : Return d.ToString(StorageDateFormat, Inv)
                Case Else
                    If DateStyles IsNot Nothing Then Return DateStyles(d, style)
                    Return d.ToString(StorageDateFormat, Inv)
            End Select
        End Function
        ''' <summary>Other CONVERT styles (part of the functions' work), hooked in by the file that provides them.</summary>
        Public DateStyles As Func(Of Date, Integer, String)

        Private ReadOnly Months As String() = {"jan", "feb", "mar", "apr", "may", "jun", "jul", "aug", "sep", "oct", "nov", "dec"}
        Private ReadOnly TimeRx As New Regex("(\d{1,2}):(\d{1,2})(?::(\d{1,2})(?:[.:](\d{1,7}))?)?\s*([AaPp][Mm])?|(\d{1,2})\s*([AaPp][Mm])\b", RegexOptions.Compiled)

        ''' <summary>A character string as a datetime, in the forms SQL Server (us_english, mdy) accepts.</summary>
        Public Function ParseDate(text As String) As Date
            Dim s = text.Trim
            Dim d As Date
            If Date.TryParseExact(s, {StorageDateFormat, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyyMMdd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-dd HH:mm", "yyyy-MM-dd HH:mm:ss.fffffff"}, Inv, DateTimeStyles.None, d) Then Return d
            Dim fail = New SqlServerException(241, "Conversion failed when converting date and/or time from character string.", 16, 1, True)
            Dim time = TimeSpan.Zero
            Dim m = TimeRx.Match(s)
            If m.Success Then
                Dim h, mi, se As Integer, frac As Double, ampm As String
                If m.Groups(6).Success Then
                    h = CInt(m.Groups(6).Value) : ampm = m.Groups(7).Value
                Else
                    h = CInt(m.Groups(1).Value) : mi = CInt(m.Groups(2).Value)
                    If m.Groups(3).Success Then se = CInt(m.Groups(3).Value)
                    If m.Groups(4).Success Then frac = Double.Parse("0." & m.Groups(4).Value, Inv)
                    ampm = m.Groups(5).Value
                End If
                If ampm <> "" Then
                    If h > 12 Then Throw fail
                    h = h Mod 12 : If ampm.StartsWith("p", StringComparison.OrdinalIgnoreCase) Then h += 12
                End If
                If h > 23 OrElse mi > 59 OrElse se > 59 Then Throw fail
                time = New TimeSpan(0, h, mi, se) + TimeSpan.FromMilliseconds(Math.Round(frac * 1000))
                s = (s.Substring(0, m.Index) & " " & s.Substring(m.Index + m.Length)).Trim
            End If
            Dim parts = Regex.Split(s, "[\s/\-.,]+").Where(Function(p) p <> "").ToArray
            If parts.Length = 0 Then Return BaseDate + time
            Dim y = -1, mo = -1, dd = -1
            Dim alpha = Array.FindIndex(parts, Function(p) Char.IsLetter(p(0)))
            Try
                If alpha >= 0 Then
                    Dim mn = parts(alpha).ToLowerInvariant
                    mo = Array.FindIndex(Months, Function(x) mn.StartsWith(x)) + 1
                    If mo = 0 Then Throw fail
                    Dim nums = parts.Where(Function(p, i) i <> alpha).ToArray
                    If nums.Length = 2 Then
                        If nums(0).Length = 4 Then y = CInt(nums(0)) : dd = CInt(nums(1)) Else dd = CInt(nums(0)) : y = CInt(nums(1))
                    ElseIf nums.Length = 1 Then
                        y = CInt(nums(0)) : dd = 1
                    Else
                        Throw fail
                    End If
                ElseIf parts.Length = 1 AndAlso parts(0).Length = 8 Then
                    y = CInt(parts(0).Substring(0, 4)) : mo = CInt(parts(0).Substring(4, 2)) : dd = CInt(parts(0).Substring(6, 2))
                ElseIf parts.Length = 3 Then
                    If parts(0).Length = 4 Then
                        y = CInt(parts(0)) : mo = CInt(parts(1)) : dd = CInt(parts(2))
                    Else
                        mo = CInt(parts(0)) : dd = CInt(parts(1)) : y = CInt(parts(2))
                    End If
                Else
                    Throw fail
                End If
                If y < 100 Then y += If(y < 50, 2000, 1900)
                Return New Date(y, mo, dd) + time
            Catch ex As SqlServerException
                Throw
            Catch ex As Exception
                Throw New SqlServerException(242, "The conversion of a varchar data type to a datetime data type resulted in an out-of-range value.", 16, 3, True)
            End Try
        End Function
    End Module
End Namespace
