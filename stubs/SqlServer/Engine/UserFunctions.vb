' Part of the SQL Server stand-in: scalar user functions (CREATE/ALTER/DROP FUNCTION) kept as T-SQL; a call dbo.f(...)
' in a query becomes tsql_udf('f', ...), a SQLite function that runs the body in the interpreter of the calling session.

Namespace Engine
    ''' <summary>
    ''' Stores scalar function definitions and rewrites each call into tsql_udf. CallUdf checks the
    ''' argument count when the call is translated and coerces each argument to its parameter's
    ''' type. RunUdf then runs the body in a new Executor whose FunctionSink drops all output, and
    ''' takes the result from the FunctionReturn that RETURN throws. Callers maps each connection to
    ''' the session that translated a call, so the SQLite callback can find that session.
    ''' </summary>
    Public Class FunctionReturn
        Inherits ReturnSignal
        Public Result As Object
    End Class

    ''' <summary>What a function body may not send: rows and counts are dropped, an error ends the call.</summary>
    Public Class FunctionSink
        Implements IResultSink
        Public Sub Columns(c As IList(Of ResultColumn)) Implements IResultSink.Columns
        End Sub
        Public Sub Row(values() As Object) Implements IResultSink.Row
        End Sub
        Public Sub StatementDone(count As Long, hasCount As Boolean, isError As Boolean) Implements IResultSink.StatementDone
        End Sub
        Public Sub Message(ex As SqlServerException, isError As Boolean) Implements IResultSink.Message
            If isError Then Throw ex
        End Sub
        Public Sub TransactionChanged(kind As Integer, descriptor As Long) Implements IResultSink.TransactionChanged
        End Sub
        Public Sub DatabaseChanged(newName As String, oldName As String) Implements IResultSink.DatabaseChanged
        End Sub
    End Class

    Partial Public Class Executor
        ''' <summary>Set while the executor runs a scalar function: RETURN gives a value of this type.</summary>
        Public FunctionType As SqlType

        Private Shared ReadOnly Parsed As New ConcurrentDictionary(Of String, TSqlStatement)
        Private Shared ReadOnly Callers As New ConditionalWeakTable(Of SqliteConnection, Session)

        ''' <summary>A stored definition parsed once (the tree is shared; it is only read).</summary>
        Public Shared Function ParseDefinition(def As String) As TSqlStatement
            Return Parsed.GetOrAdd(def, Function(d) Parse(d).Batches(0).Statements(0))
        End Function

        Friend Shared Sub RegisterFunctions()
            MoreStatement.Add(Function(x, st) x.RunFunctionDdl(st))
            Translator.MoreFunction.Add(AddressOf CallUdf)
            AddHandler Builtins.Registering, Sub(c) c.CreateFunction(Of Object)("tsql_udf", Function(a As Object()) RunUdf(c, a), False)
        End Sub

        Private Function RunFunctionDdl(st As TSqlStatement) As Boolean
            Select Case True
                Case TypeOf st Is CreateFunctionStatement, TypeOf st Is AlterFunctionStatement, TypeOf st Is CreateOrAlterFunctionStatement
                    Dim f = CType(st, FunctionStatementBody)
                    Dim name = f.Name.BaseIdentifier.Value
                    ' Table-valued functions are rejected here, although SQL Server supports them.
                    If Not TypeOf f.ReturnType Is ScalarFunctionReturnType Then Throw SqlServerException.Unsupported("table-valued functions")
                    If TypeOf st Is CreateFunctionStatement AndAlso Catalog.ObjectExists(S, "", name) Then Throw New SqlServerException(2714, $"There is already an object named '{name}' in the database.", 16, 3)
                    If TypeOf st Is AlterFunctionStatement AndAlso FunctionDefinition(S, name) Is Nothing Then Throw SqlServerException.InvalidObject(name)
                    S.Exec("DELETE FROM __tsql_objects WHERE name = @n AND type = 'FN'; INSERT INTO __tsql_objects(name, type, definition, created) VALUES (@n, 'FN', @d, datetime('now'))", "@n", name, "@d", Translator.TextOf(st))
                Case TypeOf st Is DropFunctionStatement
                    Dim d = CType(st, DropFunctionStatement)
                    For Each o In d.Objects
                        If FunctionDefinition(S, o.BaseIdentifier.Value) Is Nothing Then
                            If d.IsIfExists Then Continue For
                            Throw New SqlServerException(3701, $"Cannot drop the function '{o.BaseIdentifier.Value}', because it does not exist or you do not have permission.", 11, 1)
                        End If
                        S.Exec("DELETE FROM __tsql_objects WHERE name = @n AND type = 'FN'", "@n", o.BaseIdentifier.Value)
                    Next
                Case Else
                    Return False
            End Select
            Threading.Interlocked.Increment(Catalog.Version)
            Sink.StatementDone(0, False, False)
            Return True
        End Function

        Private Shared Function FunctionDefinition(s As Session, name As String) As FunctionStatementBody
            Dim d = s.Scalar("SELECT definition FROM __tsql_objects WHERE name = @n AND type = 'FN'", "@n", name)
            Return If(TypeOf d Is String, CType(ParseDefinition(CStr(d)), FunctionStatementBody), Nothing)
        End Function

        ''' <summary>dbo.f(...) in an expression: the call of tsql_udf with the arguments as the parameters' types.</summary>
        Private Shared Function CallUdf(tr As Translator, f As FunctionCall, sc As Scope) As TExpr
            If f.CallTarget Is Nothing Then Return Nothing
            ' Only the function name is looked up. The schema in the call is ignored, so any
            ' prefix finds a function with that name, whereas SQL Server looks in the named
            ' schema.
            Dim def = FunctionDefinition(tr.S, f.FunctionName.Value)
            If def Is Nothing AndAlso TypeOf f.CallTarget Is MultiPartIdentifierCallTarget Then
                Dim t = Translator.TextOf(f.CallTarget).TrimEnd("."c)
                Throw New SqlServerException(4121, $"Cannot find either column ""{t}"" or the user-defined function or aggregate ""{t}.{f.FunctionName.Value}"", or the name is ambiguous.", 16, 1, True)
            End If
            If def Is Nothing Then Return Nothing
            Dim name = def.Name.BaseIdentifier.Value
            If f.Parameters.Count < def.Parameters.Count Then Throw New SqlServerException(313, $"An insufficient number of arguments were supplied for the procedure or function dbo.{name}.", 16, 1, True)
            If f.Parameters.Count > def.Parameters.Count Then Throw New SqlServerException(8144, $"Procedure or function dbo.{name} has too many arguments specified.", 16, 1, True)
            Callers.AddOrUpdate(tr.S.Conn, tr.S)
            Dim args = f.Parameters.Select(Function(p, i) tr.Coerce(tr.Expr(p, sc), SqlType.FromRef(def.Parameters(i).DataType), False).Sql)
            Return New TExpr($"tsql_udf({Catalog.Lit(name)}{String.Concat(args.Select(Function(a) ", " & a))})", SqlType.FromRef(CType(def.ReturnType, ScalarFunctionReturnType).DataType))
        End Function

        ''' <summary>tsql_udf: runs the function body for a session (the one that translated the call, else one on that connection).</summary>
        Private Shared Function RunUdf(c As SqliteConnection, a As Object()) As Object
            Try
                Dim s As Session = Nothing
                If Not Callers.TryGetValue(c, s) Then
                    s = New Session With {.Conn = c, .Database = Path.GetFileNameWithoutExtension(c.DataSource)}
                    Callers.AddOrUpdate(c, s)
                End If
                Dim def = FunctionDefinition(s, CStr(a(0)))
                If def Is Nothing Then Throw New SqlServerException(4121, $"Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo.{a(0)}"", or the name is ambiguous.", 16, 1)
                Dim rt = SqlType.FromRef(CType(def.ReturnType, ScalarFunctionReturnType).DataType)
                Dim x As New Executor(s, New FunctionSink) With {.FunctionType = rt}
                For i = 0 To def.Parameters.Count - 1
                    Dim p = def.Parameters(i)
                    Dim v = x.Frame.Declare_(p.VariableName.Value, SqlType.FromRef(p.DataType))
                    v.Value = Conversions.Convert(a(i + 1), v.Type)
                Next
                Try
                    x.RunList(def.StatementList.Statements)
                Catch ex As FunctionReturn
                    Return rt.ToStorage(ex.Result)
                End Try
                ' A body with no RETURN fails only when the function is called. SQL Server rejects
                ' such a body at CREATE time with error 455.
                Throw New SqlServerException(50000, $"The function dbo.{a(0)} ended without RETURN.", 16, 1)
            Catch ex As SqlServerException
                Throw Conversions.Raise(ex)
            Catch ex As SqliteException
                Throw Conversions.Raise(SqlServerException.FromSqlite(ex))
            End Try
        End Function
    End Class
End Namespace
