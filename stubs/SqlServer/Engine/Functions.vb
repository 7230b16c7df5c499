' Part of the SQL Server stand-in: T-SQL built-in functions as SQLite SQL, with SQL Server's result types.
' More functions go into the Builtin table (name -> translation); user functions come through MoreFunction.
Namespace Engine
    Public Delegate Function FunctionTranslation(tr As Translator, args As List(Of TExpr), f As FunctionCall) As TExpr

    Partial Public Class Translator
        Public Shared ReadOnly Builtin As New Dictionary(Of String, FunctionTranslation)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>User functions (dbo.x(...)), added with the procedures.</summary>
        Public Shared ReadOnly MoreFunction As New List(Of Func(Of Translator, FunctionCall, Scope, TExpr))

        Public Function CallFunction(f As FunctionCall, sc As Scope) As TExpr
            Dim name = f.FunctionName.Value
            If f.CallTarget Is Nothing AndAlso f.OverClause Is Nothing AndAlso Builtin.ContainsKey(name) Then
                If f.UniqueRowFilter = UniqueRowFilter.Distinct Then
                    Dim a = Expr(f.Parameters(0), sc)
                    Dim r = Builtin(name)(Me, New List(Of TExpr) From {a}, f)
                    r.Sql = r.Sql.Replace("(" & a.Sql, "(DISTINCT " & a.Sql)
                    Return r
                End If
                Try
                    Return Builtin(name)(Me, f.Parameters.Select(Function(p) Expr(p, sc)).ToList, f)
                Catch ex As ArgumentOutOfRangeException
                    Throw New SqlServerException(174, $"The {name.ToLowerInvariant} function requires more than {f.Parameters.Count} argument(s).", 15, 1, True)
                End Try
            End If
            For Each h In MoreFunction
                Dim x = h(Me, f, sc)
                If x IsNot Nothing Then Return x
            Next
            Throw New SqlServerException(195, $"'{name}' is not a recognized built-in function name.", 15, 10, True)
        End Function

        Public Function CallBuiltin(name As String, params As IList(Of ScalarExpression), sc As Scope) As TExpr
            Return Builtin(name)(Me, params.Select(Function(p) Expr(p, sc)).ToList, Nothing)
        End Function

        Private Shared Function Fn(sqlName As String, t As SqlType, args As List(Of TExpr)) As TExpr
            Return New TExpr(sqlName & "(" & String.Join(", ", args.Select(Function(a) a.Sql)) & ")", t)
        End Function

        Private Shared Function StrType(a As TExpr) As SqlType
            Return If(a.Type IsNot Nothing AndAlso a.Type.Family = TypeFamily.Str, a.Type, SqlType.VarChar(8000))
        End Function

        Shared Sub New()
            Dim b = Builtin
            b("COUNT") = Function(tr, a, f) New TExpr("count(" & If(a(0).Sql = "*", "*", a(0).Sql) & ")", SqlType.Int)
            b("COUNT_BIG") = Function(tr, a, f) New TExpr("count(" & If(a(0).Sql = "*", "*", a(0).Sql) & ")", SqlType.BigInt)
            b("SUM") = Function(tr, a, f)
                           Dim t = a(0).Type
                           If t IsNot Nothing Then
                               Select Case t.Family
                                   Case TypeFamily.Exact : If Not t.Name.EndsWith("money") Then t = SqlType.Dec(38, t.Scale)
                                   Case TypeFamily.Int, TypeFamily.Bit : t = If(t.Name = "bigint", SqlType.BigInt, SqlType.Int)
                                   ' The message always names varchar, even for nvarchar or char
                                   ' operands. SQL Server names the operand's actual type.
                                   Case TypeFamily.Str : Throw New SqlServerException(8117, "Operand data type varchar is invalid for sum operator.", 16, 1, True)
                               End Select
                           End If
                           Return New TExpr("sum(" & a(0).Sql & ")", t)
                       End Function
            b("AVG") = Function(tr, a, f)
                           Dim t = a(0).Type
                           ' Money takes the exact branch, so AVG over money is typed
                           ' decimal(38,6) here. SQL Server returns money.
                           If t IsNot Nothing AndAlso t.Family = TypeFamily.Exact Then t = SqlType.Dec(38, Math.Max(6, t.Scale))
                           If t IsNot Nothing AndAlso t.Family = TypeFamily.Int Then t = If(t.Name = "bigint", SqlType.BigInt, SqlType.Int)
                           Return New TExpr("avg(" & a(0).Sql & ")", t)
                       End Function
            b("MIN") = Function(tr, a, f) Fn("min", a(0).Type, a)
            b("MAX") = Function(tr, a, f) Fn("max", a(0).Type, a)
            b("ISNULL") = Function(tr, a, f) New TExpr($"coalesce({a(0).Sql}, {tr.Coerce(a(1), a(0).Type, False).Sql})", If(a(0).Type, a(1).Type))
            b("GETDATE") = Function(tr, a, f) New TExpr("tsql_now()", SqlType.DateTime)
            ' SYSDATETIME is typed datetime here. SQL Server returns datetime2(7).
            b("SYSDATETIME") = b("GETDATE")
            b("UPPER") = Function(tr, a, f) Fn("upper", StrType(a(0)), a)
            b("LOWER") = Function(tr, a, f) Fn("lower", StrType(a(0)), a)
            b("LTRIM") = Function(tr, a, f) New TExpr($"ltrim({a(0).Sql}, ' ')", StrType(a(0)))
            b("RTRIM") = Function(tr, a, f) New TExpr($"rtrim({a(0).Sql}, ' ')", StrType(a(0)))
            b("LEN") = Function(tr, a, f) New TExpr($"length(rtrim({tr.Coerce(a(0), SqlType.VarChar(-1), False).Sql}, ' '))", SqlType.Int)
            b("DATALENGTH") = Function(tr, a, f) New TExpr($"length(CAST({a(0).Sql} AS BLOB)) * {If(a(0).Type IsNot Nothing AndAlso a(0).Type.IsUnicode, 2, 1)}", SqlType.Int)
            ' A negative start counts from the end here, so SUBSTRING('abc', -1, 3) gives 'c'
            ' where SQL Server gives 'a'.
            b("SUBSTRING") = Function(tr, a, f) New TExpr($"substr({a(0).Sql}, {a(1).Sql}, {a(2).Sql})", StrType(a(0)))
            b("LEFT") = Function(tr, a, f) New TExpr($"substr({a(0).Sql}, 1, {a(1).Sql})", StrType(a(0)))
            b("RIGHT") = Function(tr, a, f) New TExpr($"CASE WHEN {a(1).Sql} <= 0 THEN '' ELSE substr({a(0).Sql}, -({a(1).Sql})) END", StrType(a(0)))
            b("REPLACE") = Function(tr, a, f) New TExpr($"tsql_replace({a(0).Sql}, {a(1).Sql}, {a(2).Sql})", StrType(a(0)))
            b("CHARINDEX") = Function(tr, a, f) New TExpr($"tsql_charindex({a(0).Sql}, {a(1).Sql}, {If(a.Count > 2, a(2).Sql, "1")})", SqlType.Int)
            b("ABS") = Function(tr, a, f) Fn("abs", a(0).Type, a)
            b("ROUND") = Function(tr, a, f)
                             Dim t = a(0).Type
                             If t IsNot Nothing AndAlso t.Family = TypeFamily.Exact Then t = SqlType.Dec(Math.Min(38, t.Precision + 1), t.Scale)
                             Return New TExpr($"tsql_round({a(0).Sql}, {a(1).Sql}, {If(a.Count > 2, a(2).Sql, "0")})", t)
                         End Function
            b("CEILING") = Function(tr, a, f) Fn("ceil", If(a(0).Type?.Family = TypeFamily.Exact, SqlType.Dec(a(0).Type.Precision, 0), a(0).Type), a)
            b("FLOOR") = Function(tr, a, f) Fn("floor", If(a(0).Type?.Family = TypeFamily.Exact, SqlType.Dec(a(0).Type.Precision, 0), a(0).Type), a)
            b("SIGN") = Function(tr, a, f) Fn("sign", a(0).Type, a)
            b("POWER") = Function(tr, a, f) Fn("power", a(0).Type, a)
            b("SQRT") = Function(tr, a, f) Fn("sqrt", SqlType.Float, a)
            For Each p In {("YEAR", "%Y"), ("MONTH", "%m"), ("DAY", "%d")}
                Dim fmt = p.Item2
                b(p.Item1) = Function(tr, a, f) New TExpr($"CAST(strftime('{fmt}', {tr.Coerce(a(0), SqlType.DateTime, False).Sql}) AS INTEGER)", SqlType.Int)
            Next
            b("NEWID") = Function(tr, a, f) New TExpr("tsql_newid()", New SqlType("uniqueidentifier"))
            b("SCOPE_IDENTITY") = Function(tr, a, f) Constant(tr.S.LastIdentity, SqlType.Dec(38, 0))
            b("IDENT_CURRENT") = Function(tr, a, f)
                                     Dim t = tr.ResolveTable(New TSql160Parser(True).ParseSchemaObjectName(New StringReader(CStr(a(0).Value)), Nothing))
                                     Return Constant(Catalog.CurrentIdentity(tr.S, t), SqlType.Dec(38, 0))
                                 End Function
            ' Any argument is ignored, so DB_NAME(id) still gives the current database. SQL Server
            ' names the database with that id.
            b("DB_NAME") = Function(tr, a, f) Constant(tr.S.Database, SqlType.NVarChar(128))
            b("SUSER_SNAME") = Function(tr, a, f) Constant("sa", SqlType.NVarChar(128))
            b("ISNUMERIC") = Function(tr, a, f) New TExpr($"tsql_isnumeric({a(0).Sql})", SqlType.Int)
        End Sub
    End Class
End Namespace
