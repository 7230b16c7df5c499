' Part of the SQL Server stand-in: a T-SQL data type, how SQLite stores its values and how they come back.
Namespace Engine
    ''' <summary>
    ''' Describes a T-SQL type by lower-case name, length (-1 for max), precision and scale, built
    ''' by Parse from text with its synonyms or by FromRef from a DataTypeReference. Family groups
    ''' the names and drives the SQLite declared type, the CLR type and IsNumeric. ToStorage and
    ''' FromStorage both pass values through Conversions.Convert. ToStorage then stores booleans as
    ''' 0 or 1, whole decimals under 9E18 as Long, dates and times via Conversions.DateToStorage and
    ''' GUIDs as upper-case text.
    ''' </summary>
    Public Enum TypeFamily
        Int
        Exact
        Float
        Bit
        DateTime
        Str
        Binary
        Guid
    End Enum

    Public Class SqlType
        Public Name As String           ' lower case T-SQL base name
        Public Length As Integer        ' characters or bytes; -1 = max
        Public Precision As Integer
        Public Scale As Integer

        Public Shared ReadOnly Int As New SqlType("int"), BigInt As New SqlType("bigint"), Float As New SqlType("float"),
            Bit As New SqlType("bit"), DateTime As New SqlType("datetime"), VarBinaryMax As New SqlType("varbinary", -1)

        Sub New(name As String, Optional length As Integer = 0, Optional precision As Integer = 0, Optional scale As Integer = 0)
            Me.Name = name.ToLowerInvariant
            Select Case Me.Name
                Case "numeric", "decimal" : Me.Precision = If(precision = 0, 18, precision) : Me.Scale = scale
                Case "money" : Me.Precision = 19 : Me.Scale = 4
                Case "smallmoney" : Me.Precision = 10 : Me.Scale = 4
                Case "varchar", "nvarchar", "char", "nchar", "varbinary", "binary" : Me.Length = If(length = 0, 1, length)
                Case "text", "ntext", "image", "xml", "sysname" : Me.Length = If(Me.Name = "sysname", 128, -1) : If Me.Name = "sysname" Then Me.Name = "nvarchar"
                Case Else : Me.Length = length
            End Select
        End Sub

        Public Shared Function NVarChar(n As Integer) As SqlType
            Return New SqlType("nvarchar", n)
        End Function
        Public Shared Function VarChar(n As Integer) As SqlType
            Return New SqlType("varchar", n)
        End Function
        Public Shared Function Dec(p As Integer, s As Integer) As SqlType
            Return New SqlType("numeric", 0, Math.Min(38, Math.Max(1, p)), Math.Max(0, s))
        End Function

        ''' <summary>Parses "numeric(18,2)", "varchar(max)", "int"...</summary>
        Public Shared Function Parse(text As String) As SqlType
            Dim t = text.Trim.ToLowerInvariant.Replace("[", "").Replace("]", "")
            Dim p = t.IndexOf("("c), args As String() = {}
            If p > 0 Then args = t.Substring(p + 1).TrimEnd(")"c).Split(","c) : t = t.Substring(0, p).Trim
            Dim a = Function(i As Integer) If(args.Length > i, If(args(i).Trim = "max", -1, CInt(Val(args(i)))), 0)
            ' Precision comes through unchecked here except that 0 becomes 18, so decimal(50,2)
            ' keeps 50; SQL Server rejects any precision outside 1 to 38.
            If t = "decimal" OrElse t = "numeric" Then Return New SqlType(t, 0, a(0), a(1))
            If t = "float" AndAlso a(0) > 0 AndAlso a(0) <= 24 Then Return New SqlType("real")
            If t.StartsWith("national ") Then t = "n" & t.Substring(9).Replace("character varying", "varchar").Replace("character", "char")
            If t = "dec" Then t = "decimal"
            If t = "integer" Then t = "int"
            If t = "double precision" Then t = "float"
            If args.Length = 0 AndAlso (t = "char" OrElse t = "nchar" OrElse t = "varchar" OrElse t = "nvarchar" OrElse t = "binary" OrElse t = "varbinary") Then Return New SqlType(t, 1)
            Return New SqlType(t, a(0), 0, 0) With {.Scale = If(t = "time" OrElse t = "datetime2", If(args.Length > 0, a(0), 7), 0)}
        End Function

        ''' <param name="inCast">CAST/CONVERT: a character type without length is 30 long there (1 in a declaration).</param>
        Public Shared Function FromRef(r As DataTypeReference, Optional inCast As Boolean = False) As SqlType
            Dim name = String.Join(" ", r.Name.Identifiers.Select(Function(i) i.Value))
            Dim sr = TryCast(r, SqlDataTypeReference)
            If sr Is Nothing OrElse sr.Parameters.Count = 0 Then
                Dim t = Parse(name)
                If inCast AndAlso (t.Family = TypeFamily.Str OrElse t.Family = TypeFamily.Binary) AndAlso t.Length = 1 Then t.Length = 30
                Return t
            End If
            Return Parse(name & "(" & String.Join(",", sr.Parameters.Select(Function(l) l.Value)) & ")")
        End Function

        Public ReadOnly Property Family As TypeFamily
            Get
                Select Case Name
                    Case "int", "bigint", "smallint", "tinyint" : Return TypeFamily.Int
                    Case "numeric", "decimal", "money", "smallmoney" : Return TypeFamily.Exact
                    Case "float", "real" : Return TypeFamily.Float
                    Case "bit" : Return TypeFamily.Bit
                    Case "datetime", "smalldatetime", "date", "time", "datetime2", "datetimeoffset" : Return TypeFamily.DateTime
                    Case "varbinary", "binary", "image", "timestamp", "rowversion" : Return TypeFamily.Binary
                    Case "uniqueidentifier" : Return TypeFamily.Guid
                    Case Else : Return TypeFamily.Str
                End Select
            End Get
        End Property

        Public ReadOnly Property IsNumeric As Boolean
            Get
                Return Family = TypeFamily.Int OrElse Family = TypeFamily.Exact OrElse Family = TypeFamily.Float OrElse Family = TypeFamily.Bit
            End Get
        End Property
        Public ReadOnly Property IsUnicode As Boolean
            Get
                Return Name = "nvarchar" OrElse Name = "nchar" OrElse Name = "ntext" OrElse Name = "xml"
            End Get
        End Property

        ''' <summary>SQL Server's data type precedence: the higher wins in an expression.</summary>
        Public ReadOnly Property Precedence As Integer
            Get
                Dim order = {"binary", "varbinary", "char", "varchar", "nchar", "nvarchar", "uniqueidentifier", "timestamp", "image", "text", "ntext",
                             "bit", "tinyint", "smallint", "int", "bigint", "smallmoney", "money", "decimal", "numeric", "real", "float",
                             "time", "date", "smalldatetime", "datetime", "datetime2", "datetimeoffset", "xml"}
                ' A name not in the list, such as sql_variant, gets -1 and loses to every listed
                ' type; in SQL Server sql_variant ranks just below user-defined types.
                Dim i = Array.IndexOf(order, Name)
                If Name = "numeric" Then i = Array.IndexOf(order, "decimal")
                Return i
            End Get
        End Property

        Public Overrides Function ToString() As String
            Select Case Name
                Case "numeric", "decimal" : Return $"{Name}({Precision},{Scale})"
                Case "varchar", "nvarchar", "char", "nchar", "varbinary", "binary" : Return $"{Name}({If(Length < 0, "max", Length.ToString)})"
                Case Else : Return Name
            End Select
        End Function

        ''' <summary>The declared type the SQLite column gets (gives the storage affinity).</summary>
        Public Function SqliteDecl() As String
            Select Case Family
                Case TypeFamily.Int, TypeFamily.Bit : Return "INTEGER"
                Case TypeFamily.Exact : Return "NUMERIC"
                Case TypeFamily.Float : Return "REAL"
                Case TypeFamily.Binary : Return "BLOB"
                Case Else : Return "TEXT"
            End Select
        End Function

        ''' <summary>A CLR value (from a parameter or a conversion) as SQLite keeps it for this type.</summary>
        Public Function ToStorage(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            v = Conversions.Convert(v, Me)
            Select Case True
                Case TypeOf v Is Boolean : Return If(CBool(v), 1L, 0L)
                Case TypeOf v Is Decimal
                    Dim d = CDec(v)
                    If d = Decimal.Truncate(d) AndAlso Math.Abs(d) < 9.0E+18D Then Return CLng(d)
                    Return CDbl(d)
                Case TypeOf v Is Date : Return Conversions.DateToStorage(CDate(v))
                Case TypeOf v Is Guid : Return v.ToString.ToUpperInvariant
                Case TypeOf v Is TimeSpan : Return Conversions.DateToStorage(New Date(1900, 1, 1) + CType(v, TimeSpan))
                Case TypeOf v Is Integer, TypeOf v Is Short, TypeOf v Is Byte : Return CLng(v)
                Case TypeOf v Is Single : Return CDbl(v)
                Case Else : Return v
            End Select
        End Function

        ''' <summary>A value read from SQLite as the CLR value SqlClient gives for this type.</summary>
        Public Function FromStorage(v As Object) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Return Conversions.Convert(v, Me)
        End Function

        ''' <summary>The CLR type of values of this type (as SqlDataReader.GetFieldType).</summary>
        Public Function ClrType() As Type
            Select Case Name
                Case "int" : Return GetType(Integer)
                Case "bigint" : Return GetType(Long)
                Case "smallint" : Return GetType(Short)
                Case "tinyint" : Return GetType(Byte)
                Case "real" : Return GetType(Single)
                Case "time" : Return GetType(TimeSpan)
            End Select
            ' datetimeoffset gives Date and sql_variant gives String here, where
            ' SqlDataReader.GetFieldType gives DateTimeOffset and Object.
            Select Case Family
                Case TypeFamily.Exact : Return GetType(Decimal)
                Case TypeFamily.Float : Return GetType(Double)
                Case TypeFamily.Bit : Return GetType(Boolean)
                Case TypeFamily.DateTime : Return GetType(Date)
                Case TypeFamily.Binary : Return GetType(Byte())
                Case TypeFamily.Guid : Return GetType(Guid)
                Case Else : Return GetType(String)
            End Select
        End Function

        ''' <summary>The type SQL Server gives a value of this CLR type (values of unknown expressions).</summary>
        Public Shared Function OfValue(v As Object) As SqlType
            Select Case True
                Case TypeOf v Is Integer, TypeOf v Is Short, TypeOf v Is Byte : Return Int
                Case TypeOf v Is Long : Return If(CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue, Int, BigInt)
                Case TypeOf v Is Double, TypeOf v Is Single : Return Float
                Case TypeOf v Is Decimal : Return Dec(38, Math.Min(38, (Decimal.GetBits(CDec(v))(3) >> 16) And &HFF))
                Case TypeOf v Is Boolean : Return Bit
                Case TypeOf v Is Date : Return DateTime
                Case TypeOf v Is Byte() : Return VarBinaryMax
                Case TypeOf v Is Guid : Return New SqlType("uniqueidentifier")
                Case TypeOf v Is TimeSpan : Return New SqlType("time") With {.Scale = 7}
                Case Else : Return VarChar(Math.Max(1, If(v Is Nothing OrElse TypeOf v Is DBNull, 1, v.ToString.Length)))
            End Select
        End Function
    End Class
End Namespace
