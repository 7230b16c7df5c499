' Part of the SQL Server stand-in: TDS data types — TYPE_INFO and values of result columns and output parameters,
' and the typed parameters of RPC requests.

Namespace Tds
    Public Module TdsTypes
        ''' <summary>SQL_Latin1_General_CP1_CI_AS.</summary>
        Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
        Private ReadOnly BaseDate As New Date(1900, 1, 1)

        ''' <summary>decimal/numeric values always go with 16 bytes of magnitude (SqlBulkCopy writes them so whatever the precision).</summary>
        Private Function DecLen(p As Integer) As Integer
            ' SQL Server sizes the value by precision instead: 5 bytes up to precision 9, 9 up to
            ' 19, 13 up to 28 and 17 beyond.
            Return 17
        End Function

        Private Function IsPlp(t As SqlType) As Boolean
            Select Case t.Family
                Case TypeFamily.Str : Return t.Length < 0 OrElse t.Length > 4000
                Case TypeFamily.Binary : Return t.Length < 0 OrElse t.Length > 8000
                Case Else : Return False
            End Select
        End Function

        Public Sub WriteTypeInfo(w As TdsBuffer, t As SqlType)
            Select Case t.Name
                Case "int" : w.B(&H26) : w.B(4)
                Case "bigint" : w.B(&H26) : w.B(8)
                Case "smallint" : w.B(&H26) : w.B(2)
                Case "tinyint" : w.B(&H26) : w.B(1)
                Case "bit" : w.B(&H68) : w.B(1)
                Case "float" : w.B(&H6D) : w.B(8)
                Case "real" : w.B(&H6D) : w.B(4)
                Case "money" : w.B(&H6E) : w.B(8)
                Case "smallmoney" : w.B(&H6E) : w.B(4)
                Case "numeric", "decimal" : w.B(If(t.Name = "numeric", &H6C, &H6A)) : w.B(DecLen(t.Precision)) : w.B(t.Precision) : w.B(t.Scale)
                Case "datetime" : w.B(&H6F) : w.B(8)
                Case "smalldatetime" : w.B(&H6F) : w.B(4)
                Case "date" : w.B(&H28)
                ' Scale is always announced as 7 here, while SQL Server sends the column's
                ' declared scale.
                Case "time" : w.B(&H29) : w.B(7)
                ' datetimeoffset goes out as datetime2 in this stub, so no offset is sent, whereas
                ' SQL Server uses its own datetimeoffset type carrying the offset in minutes.
                Case "datetime2", "datetimeoffset" : w.B(&H2A) : w.B(7)
                Case "uniqueidentifier" : w.B(&H24) : w.B(16)
                Case Else
                    ' char, varchar and nchar columns all go out as nvarchar, and binary as
                    ' varbinary, while SQL Server sends each with its own non-Unicode or
                    ' fixed-length type.
                    If t.Family = TypeFamily.Binary Then
                        w.B(&HA5) : w.U16(If(IsPlp(t), &HFFFF, t.Length))
                    Else
                        w.B(&HE7) : w.U16(If(IsPlp(t), &HFFFF, Math.Max(2, t.Length * 2))) : w.Bytes(Collation)
                    End If
            End Select
        End Sub

        Public Sub WriteValue(w As TdsBuffer, t As SqlType, v As Object)
            Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
            Dim inv = CultureInfo.InvariantCulture
            Select Case t.Name
                Case "int", "bigint", "smallint", "tinyint"
                    Dim n = If(t.Name = "int", 4, If(t.Name = "bigint", 8, If(t.Name = "smallint", 2, 1)))
                    If isNull Then w.B(0) : Return
                    w.B(n) : w.Bytes(BitConverter.GetBytes(System.Convert.ToInt64(v, inv)).Take(n).ToArray)
                Case "bit"
                    If isNull Then w.B(0) : Return
                    w.B(1) : w.B(If(System.Convert.ToBoolean(v, inv), 1, 0))
                Case "float", "real"
                    If isNull Then w.B(0) : Return
                    If t.Name = "real" Then w.B(4) : w.Bytes(BitConverter.GetBytes(System.Convert.ToSingle(v, inv))) Else w.B(8) : w.Bytes(BitConverter.GetBytes(System.Convert.ToDouble(v, inv)))
                Case "money", "smallmoney"
                    If isNull Then w.B(0) : Return
                    Dim m = CLng(Decimal.Round(System.Convert.ToDecimal(v, inv) * 10000D))
                    If t.Name = "smallmoney" Then w.B(4) : w.I32(CInt(m)) Else w.B(8) : w.I32(CInt(m >> 32)) : w.Bytes(BitConverter.GetBytes(m).Take(4).ToArray)
                Case "numeric", "decimal"
                    If isNull Then w.B(0) : Return
                    Dim d = Decimal.Round(System.Convert.ToDecimal(v, inv), t.Scale, MidpointRounding.AwayFromZero)
                    Dim bits = Decimal.GetBits(d), sc = (bits(3) >> 16) And &HFF
                    Dim mag = New BigInteger(CUInt(bits(0) And &HFFFFFFFFL)) + (New BigInteger(CUInt(bits(1) And &HFFFFFFFFL)) << 32) + (New BigInteger(CUInt(bits(2) And &HFFFFFFFFL)) << 64)
                    mag *= BigInteger.Pow(10, t.Scale - sc)
                    Dim len = DecLen(t.Precision), raw = mag.ToByteArray
                    Dim b(len - 2) As Byte
                    Array.Copy(raw, b, Math.Min(raw.Length, len - 1))
                    w.B(len) : w.B(If(d < 0, 0, 1)) : w.Bytes(b)
                Case "datetime", "smalldatetime"
                    If isNull Then w.B(0) : Return
                    Dim d = CDate(v)
                    Dim days = CInt((d.Date - BaseDate).TotalDays)
                    If t.Name = "smalldatetime" Then
                        w.B(4) : w.U16(days) : w.U16(CInt(d.TimeOfDay.TotalMinutes))
                    Else
                        w.B(8) : w.I32(days) : w.I32(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                    End If
                Case "date"
                    If isNull Then w.B(0) : Return
                    Dim days = CInt((CDate(v).Date - Date.MinValue).TotalDays)
                    w.B(3) : w.Bytes(BitConverter.GetBytes(days).Take(3).ToArray)
                Case "time"
                    If isNull Then w.B(0) : Return
                    Dim ts = If(TypeOf v Is TimeSpan, CType(v, TimeSpan), CDate(v).TimeOfDay)
                    w.B(5) : w.Bytes(BitConverter.GetBytes(ts.Ticks).Take(5).ToArray)
                Case "datetime2", "datetimeoffset"
                    If isNull Then w.B(0) : Return
                    Dim d = CDate(v)
                    w.B(8) : w.Bytes(BitConverter.GetBytes(d.TimeOfDay.Ticks).Take(5).ToArray)
                    w.Bytes(BitConverter.GetBytes(CInt((d.Date - Date.MinValue).TotalDays)).Take(3).ToArray)
                Case "uniqueidentifier"
                    If isNull Then w.B(0) : Return
                    w.B(16) : w.Bytes(If(TypeOf v Is Guid, CType(v, Guid), Guid.Parse(v.ToString)).ToByteArray)
                Case Else
                    Dim data As Byte() = Nothing
                    If Not isNull Then data = If(t.Family = TypeFamily.Binary, If(TryCast(v, Byte()), Encoding.Latin1.GetBytes(v.ToString)), Encoding.Unicode.GetBytes(Conversions.ToText(v)))
                    If IsPlp(t) Then
                        If isNull Then w.I64(-1) : Return
                        w.I64(data.Length)
                        If data.Length > 0 Then w.I32(data.Length) : w.Bytes(data)
                        w.I32(0)
                    Else
                        If isNull Then w.U16(&HFFFF) : Return
                        w.U16(data.Length) : w.Bytes(data)
                    End If
            End Select
        End Sub

        ' ---------------------------------------------------------------- values from the client (RPC parameters, bulk load rows)
        ''' <summary>A TYPE_INFO as the client sent it.</summary>
        Public Class WireType
            Public Tt As Byte, Max As Integer, Scale As Integer, Type As SqlType
        End Class

        Public Function ReadTypeInfo(r As TdsReader) As WireType
            Dim w As New WireType With {.Tt = r.B()}
            Select Case w.Tt
                Case &H30 : w.Type = New SqlType("tinyint") : w.Max = 1
                Case &H32 : w.Type = SqlType.Bit : w.Max = 1
                Case &H34 : w.Type = New SqlType("smallint") : w.Max = 2
                Case &H38 : w.Type = SqlType.Int : w.Max = 4
                Case &H7F : w.Type = SqlType.BigInt : w.Max = 8
                Case &H3B : w.Type = New SqlType("real") : w.Max = 4
                Case &H3E : w.Type = SqlType.Float : w.Max = 8
                Case &H3D : w.Type = SqlType.DateTime : w.Max = 8
                Case &H3A : w.Type = New SqlType("smalldatetime") : w.Max = 4
                Case &H3C : w.Type = New SqlType("money") : w.Max = 8
                Case &H7A : w.Type = New SqlType("smallmoney") : w.Max = 4
                Case &H1F : w.Type = Nothing
                Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                    w.Max = r.B()
                    Select Case w.Tt
                        Case &H26 : w.Type = New SqlType(If(w.Max = 1, "tinyint", If(w.Max = 2, "smallint", If(w.Max = 4, "int", "bigint"))))
                        Case &H68 : w.Type = SqlType.Bit
                        Case &H6D : w.Type = If(w.Max = 4, New SqlType("real"), SqlType.Float)
                        Case &H6E : w.Type = New SqlType(If(w.Max = 4, "smallmoney", "money"))
                        Case &H6F : w.Type = If(w.Max = 4, New SqlType("smalldatetime"), SqlType.DateTime)
                        Case Else : w.Type = New SqlType("uniqueidentifier")
                    End Select
                Case &H6A, &H6C
                    w.Max = r.B() : Dim p = r.B() : w.Scale = r.B()
                    w.Type = SqlType.Dec(p, w.Scale)
                Case &H28 : w.Type = New SqlType("date")
                Case &H29, &H2A, &H2B
                    w.Scale = r.B()
                    w.Type = New SqlType(If(w.Tt = &H29, "time", "datetime2")) With {.Scale = w.Scale}
                Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                    w.Max = r.U16()
                    Dim uni = w.Tt = &HE7 OrElse w.Tt = &HEF, bin = w.Tt = &HA5 OrElse w.Tt = &HAD
                    If Not bin Then r.Bytes(5)
                    Dim nm = If(bin, If(w.Tt = &HA5, "varbinary", "binary"), If(uni, If(w.Tt = &HE7, "nvarchar", "nchar"), If(w.Tt = &HA7, "varchar", "char")))
                    w.Type = New SqlType(nm, If(w.Max = &HFFFF, -1, If(uni, w.Max \ 2, w.Max)))
                Case &H23, &H63, &H22
                    w.Max = r.I32()
                    If w.Tt <> &H22 Then r.Bytes(5)
                    w.Type = New SqlType(If(w.Tt = &H23, "text", If(w.Tt = &H63, "ntext", "image")))
                Case &HF1
                    If r.B() <> 0 Then r.BVarChar() : r.BVarChar() : r.Chars(r.U16())
                    w.Type = New SqlType("xml")
                Case Else
                    ' Types not handled above, such as sql_variant, user-defined types or
                    ' table-valued parameters, are refused here with error 8009, while SQL Server
                    ' accepts them.
                    Throw New SqlServerException(8009, $"The incoming tabular data stream (TDS) protocol stream is incorrect. Type 0x{w.Tt:X2} is not supported by the stand-in.", 16, 1)
            End Select
            Return w
        End Function

        ''' <summary>Reads one value of a type; textPtr: in bulk load rows, text/ntext/image values carry a text pointer.</summary>
        Public Function ReadValue(r As TdsReader, w As WireType, Optional textPtr As Boolean = False) As Object
            Select Case w.Tt
                Case &H30 : Return r.B()
                Case &H32 : Return r.B() <> 0
                Case &H34 : Return CShort(r.U16())
                Case &H38 : Return r.I32()
                Case &H7F : Return r.I64()
                Case &H3B : Return BitConverter.ToSingle(r.Bytes(4), 0)
                Case &H3E : Return BitConverter.ToDouble(r.Bytes(8), 0)
                Case &H3D : Return ReadDateTime(r, 8)
                Case &H3A : Return ReadDateTime(r, 4)
                Case &H3C : Return ReadMoney(r, 8)
                Case &H7A : Return ReadMoney(r, 4)
                Case &H1F : Return DBNull.Value
                Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                    Dim len = r.B()
                    If len = 0 Then Return DBNull.Value
                    Select Case w.Tt
                        Case &H26
                            Dim b = r.Bytes(len)
                            Return If(len = 1, CObj(b(0)), If(len = 2, CObj(BitConverter.ToInt16(b, 0)), If(len = 4, CObj(BitConverter.ToInt32(b, 0)), BitConverter.ToInt64(b, 0))))
                        Case &H68 : Return r.B() <> 0
                        Case &H6D : Return If(len = 4, CObj(BitConverter.ToSingle(r.Bytes(4), 0)), BitConverter.ToDouble(r.Bytes(8), 0))
                        Case &H6E : Return ReadMoney(r, len)
                        Case &H6F : Return ReadDateTime(r, len)
                        Case Else : Return New Guid(r.Bytes(16))
                    End Select
                Case &H6A, &H6C
                    Dim len = r.B()
                    If len = 0 Then Return DBNull.Value
                    Dim sign = r.B(), mag = r.Bytes(len - 1)
                    Dim d = CDec(New BigInteger(mag.Concat({CByte(0)}).ToArray)) / CDec(BigInteger.Pow(10, w.Scale))
                    Return If(sign = 0, -d, d)
                Case &H28
                    If r.B() = 0 Then Return DBNull.Value
                    Dim b = r.Bytes(3)
                    Return Date.MinValue.AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
                Case &H29, &H2A, &H2B
                    Dim len = r.B()
                    If len = 0 Then Return DBNull.Value
                    Dim sc = w.Scale, tlen = If(sc <= 2, 3, If(sc <= 4, 4, 5))
                    Dim tb = r.Bytes(tlen).Concat(New Byte(7 - tlen) {}).ToArray
                    Dim ticks = BitConverter.ToInt64(tb, 0) * CLng(Math.Pow(10, 7 - sc))
                    If w.Tt = &H29 Then Return New TimeSpan(ticks)
                    Dim db = r.Bytes(3)
                    Dim d = Date.MinValue.AddDays(db(0) Or (CInt(db(1)) << 8) Or (CInt(db(2)) << 16)).AddTicks(ticks)
                    ' The client sends a datetimeoffset as UTC time plus an offset. This stub adds
                    ' the offset to get local time and returns a plain Date, so the offset itself
                    ' is lost, unlike in SQL Server, which keeps it.
                    If w.Tt = &H2B Then d = d.AddMinutes(CShort(r.U16()))
                    Return d
                Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD, &HF1
                    Dim data As Byte()
                    If w.Max = &HFFFF OrElse w.Tt = &HF1 Then
                        data = ReadPlp(r)
                    Else
                        Dim len = r.U16()
                        data = If(len = &HFFFF, Nothing, r.Bytes(len))
                    End If
                    If data Is Nothing Then Return DBNull.Value
                    If w.Tt = &HA5 OrElse w.Tt = &HAD Then Return data
                    ' Non-Unicode text is decoded as Latin-1 whatever collation came with it,
                    ' whereas SQL Server uses the code page of that collation.
                    Return If(w.Tt = &HE7 OrElse w.Tt = &HEF OrElse w.Tt = &HF1, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data))
                Case Else
                    If textPtr Then
                        Dim pl = r.B()
                        If pl = 0 Then Return DBNull.Value
                        r.Bytes(pl + 8)
                    End If
                    Dim len = r.I32()
                    If len < 0 Then Return DBNull.Value
                    Dim data = r.Bytes(len)
                    Return If(w.Tt = &H22, CObj(data), If(w.Tt = &H63, Encoding.Unicode.GetString(data), Encoding.Latin1.GetString(data)))
            End Select
        End Function

        ''' <summary>Reads one RPC parameter: TYPE_INFO then value; gives the SQL type the client declared and the CLR value.</summary>
        Public Function ReadParam(r As TdsReader, ByRef type As SqlType) As Object
            Dim w = ReadTypeInfo(r)
            type = w.Type
            Return ReadValue(r, w)
        End Function

        Private Function ReadPlp(r As TdsReader) As Byte()
            Dim total = r.I64()
            If total = -1 Then Return Nothing
            Dim ms As New MemoryStream
            Do
                Dim n = r.I32()
                If n = 0 Then Exit Do
                ms.Write(r.Bytes(n), 0, n)
            Loop
            Return ms.ToArray
        End Function

        Private Function ReadDateTime(r As TdsReader, len As Integer) As Date
            If len = 4 Then
                Dim days = r.U16(), mins = r.U16()
                Return BaseDate.AddDays(days).AddMinutes(mins)
            End If
            Dim d = r.I32(), t = CUInt(r.I32())
            Return BaseDate.AddDays(d).AddMilliseconds(Math.Round(t / 0.3))
        End Function

        Private Function ReadMoney(r As TdsReader, len As Integer) As Decimal
            If len = 4 Then Return r.I32() / 10000D
            Dim hi = CLng(r.I32()), lo = CLng(CUInt(r.I32()))
            Return ((hi << 32) Or lo) / 10000D
        End Function
    End Module
End Namespace
