' Part of the SQL Server stand-in: stored procedures kept as T-SQL and run by the interpreter (CREATE/ALTER/DROP
' PROCEDURE, EXEC from T-SQL, RPC calls with OUTPUT parameters), EXEC('...') and sp_executesql.

Namespace Engine
    ''' <summary>An argument of a procedure call; Name is "" for a positional one. Output values come back in Value/Type.</summary>
    Public Class ProcArg
        Public Name As String = "", Value As Object = DBNull.Value, Type As SqlType, IsOutput As Boolean
    End Class

    Public Class AbortSignal
        Inherits ReturnSignal
    End Class

    Partial Public Class Executor
        ''' <summary>Statements added with the later parts (views, triggers, cursors, ALTER TABLE, BACKUP...).</summary>
        Public Shared ReadOnly MoreStatement As New List(Of Func(Of Executor, TSqlStatement, Boolean))

        Private Function RunMore(st As TSqlStatement) As Boolean
            Select Case True
                Case TypeOf st Is CreateProcedureStatement, TypeOf st Is AlterProcedureStatement, TypeOf st Is CreateOrAlterProcedureStatement
                    Dim p = CType(st, ProcedureStatementBody)
                    ' Only the base name is kept, so the schema in CREATE/ALTER/DROP PROCEDURE is
                    ' ignored and one name stands for one procedure across all schemas. SQL
                    ' Server, unlike this stub, keeps procedures per schema.
                    Dim name = p.ProcedureReference.Name.BaseIdentifier.Value
                    Dim exists = ProcDefinition(name) IsNot Nothing
                    If TypeOf st Is CreateProcedureStatement AndAlso Catalog.ObjectExists(S, "", name) Then Throw New SqlServerException(2714, $"There is already an object named '{name}' in the database.", 16, 3)
                    If TypeOf st Is AlterProcedureStatement AndAlso Not exists Then Throw SqlServerException.InvalidObject(name)
                    S.Exec("DELETE FROM __tsql_objects WHERE name = @n AND type = 'P'; INSERT INTO __tsql_objects(name, type, definition, created) VALUES (@n, 'P', @d, datetime('now'))", "@n", name, "@d", Translator.TextOf(st))
                    Threading.Interlocked.Increment(Catalog.Version)
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is DropProcedureStatement
                    Dim d = CType(st, DropProcedureStatement)
                    For Each o In d.Objects
                        If ProcDefinition(o.BaseIdentifier.Value) Is Nothing Then
                            If d.IsIfExists Then Continue For
                            Throw New SqlServerException(3701, $"Cannot drop the procedure '{o.BaseIdentifier.Value}', because it does not exist or you do not have permission.", 11, 1)
                        End If
                        S.Exec("DELETE FROM __tsql_objects WHERE name = @n AND type = 'P'", "@n", o.BaseIdentifier.Value)
                    Next
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is ExecuteStatement
                    RunExec(CType(st, ExecuteStatement).ExecuteSpecification)
                Case TypeOf st Is InsertBulkStatement
                    InsertBulk(CType(st, InsertBulkStatement))
                Case Else
                    Return MoreStatement.Any(Function(h) h(Me, st))
            End Select
            Return True
        End Function

        Public Function ProcDefinition(name As String) As String
            Dim d = S.Scalar("SELECT definition FROM __tsql_objects WHERE name = @n AND type = 'P'", "@n", name)
            Return If(TypeOf d Is String, CStr(d), Nothing)
        End Function

        Private Sub RunExec(spec As ExecuteSpecification)
            Dim t = Tr()
            Select Case True
                Case TypeOf spec.ExecutableEntity Is ExecutableStringList
                    Dim sql = String.Concat(CType(spec.ExecutableEntity, ExecutableStringList).Strings.Select(Function(x) Conversions.ToText(Value(t, t.Expr(x, New Scope(Nothing))))))
                    Dim inner As New Executor(S, Sink)
                    inner.RunBatch(sql)
                Case TypeOf spec.ExecutableEntity Is ExecutableProcedureReference
                    Dim pr = CType(spec.ExecutableEntity, ExecutableProcedureReference)
                    ' EXEC @variable fails here as unsupported. SQL Server runs the procedure
                    ' whose name the variable holds.
                    If pr.ProcedureReference.ProcedureReference Is Nothing Then Throw SqlServerException.Unsupported("EXEC @procedure")
                    Dim args As New List(Of ProcArg)
                    For Each p In pr.Parameters
                        Dim a As New ProcArg With {.Name = If(p.Variable?.Name, ""), .IsOutput = p.IsOutput}
                        Dim e = t.Expr(p.ParameterValue, New Scope(Nothing))
                        a.Value = Value(t, e) : a.Type = e.Type
                        args.Add(a)
                    Next
                    Dim rc = CallNamed(pr.ProcedureReference.ProcedureReference.Name, args)
                    For i = 0 To args.Count - 1
                        Dim target = TryCast(pr.Parameters(i).ParameterValue, VariableReference)
                        If args(i).IsOutput AndAlso target IsNot Nothing Then
                            Dim v = Frame.Find(target.Name)
                            ' An OUTPUT argument whose variable is not declared is skipped
                            ' silently in this stub. SQL Server rejects the batch with error 137
                            ' (Must declare the scalar variable).
                            If v IsNot Nothing Then v.Value = Conversions.Convert(args(i).Value, v.Type)
                        End If
                    Next
                    If spec.Variable IsNot Nothing Then Frame.Find(spec.Variable.Name).Value = rc
                Case Else
                    Throw SqlServerException.Unsupported("this EXEC")
            End Select
        End Sub

        Private Function CallNamed(n As SchemaObjectName, args As List(Of ProcArg)) As Integer
            ' A procedure in another database fails here as unsupported. SQL Server runs
            ' three-part database.schema.procedure names.
            If n.DatabaseIdentifier IsNot Nothing AndAlso n.DatabaseIdentifier.Value <> "" AndAlso Not String.Equals(n.DatabaseIdentifier.Value, S.Database, StringComparison.OrdinalIgnoreCase) Then
                Throw SqlServerException.Unsupported("procedures of another database")
            End If
            Return CallProc(n.BaseIdentifier.Value, args)
        End Function

        ''' <summary>An RPC request: sp_executesql, or a procedure by name. Returns the return status.</summary>
        Public Function RunRpc(name As String, args As List(Of ProcArg)) As Integer
            Try
                Dim n = New TSql160Parser(True).ParseSchemaObjectName(New StringReader(name), Nothing)
                If n Is Nothing Then Throw New SqlServerException(2812, $"Could not find stored procedure '{name}'.", 16, 62)
                Return CallNamed(n, args)
            Catch ex As ReturnSignal
                Return ex.Value
            Catch ex As SqlServerException
                Fail(ex)
                Return -6
            Catch ex As Exception
                Console.Error.WriteLine($"spid {S.Spid}: {ex}")
                Fail(New SqlServerException(50000, "The SQL Server stand-in failed on this call: " & ex.Message, 16, 1))
                Return -6
            End Try
        End Function

        ''' <summary>Runs a stored procedure (or sp_executesql) with its arguments; OUTPUT values are written back into args.</summary>
        Public Function CallProc(name As String, args As List(Of ProcArg)) As Integer
            Dim inner As New Executor(S, Sink)
            Dim params As New List(Of (Variable, Boolean))       ' declared parameters and whether each is OUTPUT
            Dim body As IEnumerable(Of TSqlStatement) = Nothing, batch As String = Nothing
            If String.Equals(name, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                If args.Count = 0 Then Throw New SqlServerException(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.", 16, 4)
                batch = Conversions.ToText(args(0).Value)
                Dim hasDecl = args.Count > 1 AndAlso (args(1).Name = "" OrElse args(1).Name.Equals("@params", StringComparison.OrdinalIgnoreCase))
                Dim decl = If(hasDecl AndAlso Not TypeOf args(1).Value Is DBNull, Conversions.ToText(args(1).Value), "")
                args = args.Skip(If(hasDecl, 2, 1)).ToList
                If decl.Trim <> "" Then
                    Dim outs = Regex.Matches(decl, "(@[\w@#$]+)[^,]*?\b(OUTPUT|OUT)\b", RegexOptions.IgnoreCase).Select(Function(m) m.Groups(1).Value).ToList
                    Dim d = CType(Parse("DECLARE " & Regex.Replace(decl, "\b(OUTPUT|OUT)\b", "", RegexOptions.IgnoreCase)).Batches(0).Statements(0), DeclareVariableStatement)
                    For Each el In d.Declarations
                        params.Add((inner.Frame.Declare_(el.VariableName.Value, SqlType.FromRef(el.DataType)), outs.Contains(el.VariableName.Value, StringComparer.OrdinalIgnoreCase)))
                    Next
                End If
            Else
                Dim sysRc As Integer
                If SystemProc(name, args, sysRc) Then Return sysRc
                Dim def = ProcDefinition(name)
                If def Is Nothing Then
                    For Each h In MoreProcedure
                        Dim r = h(Me, name, args)
                        If r.HasValue Then Return r.Value
                    Next
                    Throw New SqlServerException(2812, $"Could not find stored procedure '{name}'.", 16, 62)
                End If
                Dim p = CType(Parse(def).Batches(0).Statements(0), ProcedureStatementBody)
                For Each pp In p.Parameters
                    params.Add((inner.Frame.Declare_(pp.VariableName.Value, SqlType.FromRef(pp.DataType)), pp.Modifier = ParameterModifier.Output))
                    If pp.Value IsNot Nothing Then params.Last.Item1.Value = inner.Eval(pp.Value, params.Last.Item1.Type)
                Next
                body = p.StatementList?.Statements
                name = p.ProcedureReference.Name.BaseIdentifier.Value
            End If
            ' bind the arguments: positional first, then by name
            Dim bound As New Dictionary(Of ProcArg, Variable)
            For i = 0 To args.Count - 1
                Dim a = args(i), v As Variable
                If a.Name = "" Then
                    If i >= params.Count Then Throw New SqlServerException(8144, $"Procedure or function {name} has too many arguments specified.", 16, 2)
                    v = params(i).Item1
                Else
                    v = inner.Frame.Find(a.Name)
                    If v Is Nothing Then Throw New SqlServerException(8145, $"{a.Name} is not a parameter for procedure {name}.", 16, 2)
                End If
                If Not (TypeOf a.Value Is String AndAlso CStr(a.Value) = "default" AndAlso a.Type Is Nothing) Then v.Value = Conversions.Convert(a.Value, v.Type)
                bound(a) = v
            Next
            For Each p In params
                ' Two kinds of parameter skip this check: those declared OUTPUT and those of
                ' sp_executesql. They can be left out with no error, whereas SQL Server raises 201
                ' (or 8178 for sp_executesql) for any parameter without a default.
                If batch Is Nothing AndAlso Not bound.ContainsValue(p.Item1) AndAlso TypeOf p.Item1.Value Is DBNull AndAlso Not p.Item2 Then
                    Dim pp = CType(Parse(ProcDefinition(name)).Batches(0).Statements(0), ProcedureStatementBody).Parameters.First(Function(x) x.VariableName.Value.Equals(p.Item1.Name, StringComparison.OrdinalIgnoreCase))
                    If pp.Value Is Nothing Then Throw New SqlServerException(201, $"Procedure or function '{name}' expects parameter '{p.Item1.Name}', which was not supplied.", 16, 4)
                End If
            Next
            Dim noCount = S.NoCount, rc = 0
            Try
                If batch IsNot Nothing Then
                    Dim script = Parse(batch)
                    If script.Batches.Count > 0 Then inner.RunList(script.Batches(0).Statements)
                ElseIf body IsNot Nothing Then
                    inner.RunList(body)
                End If
            Catch ex As AbortSignal
                Throw
            Catch ex As ReturnSignal
                If ex.Value = -6 Then Throw New AbortSignal With {.Value = -6}
                rc = ex.Value
            Finally
                ' A SET NOCOUNT inside an sp_executesql batch is not undone here, so it stays set
                ' for the caller. In SQL Server, a SET inside dynamic SQL lasts only for that
                ' batch.
                If batch Is Nothing Then S.NoCount = noCount
            End Try
            For Each kv In bound
                If kv.Key.IsOutput Then kv.Key.Value = kv.Value.Value : kv.Key.Type = kv.Value.Type
            Next
            Return rc
        End Function
        ''' <summary>System procedures (sp_rename, sp_helptext...), added with the later parts; Nothing when not one of them.</summary>
        Public Shared ReadOnly MoreProcedure As New List(Of Func(Of Executor, String, List(Of ProcArg), Integer?))
    End Class
End Namespace
