' Part of the SQL Server stand-in: DML triggers (CREATE/ALTER/DROP TRIGGER, ENABLE/DISABLE TRIGGER) kept as T-SQL in
' __tsql_objects (type TR, TRX when disabled; parent = the table). An INSERT/UPDATE/DELETE on a table with triggers
' records the rows it touches through a temporary SQLite trigger into temp tables that INSERTED and DELETED name,
' then runs each trigger; their statements' counts reach the client before the statement's own, as SQL Server sends them.
Namespace Engine
    ''' <summary>
    ''' Stores trigger definitions and wraps each data change on a table that has enabled triggers.
    ''' A temporary SQLite row trigger saves the old rows and the new rowids into capture tables,
    ''' one set per nesting level. The change itself runs through a DeferSink, so its row count is
    ''' held back. Then every trigger body runs while a TriggerContext sits on the session's
    ''' Triggers stack, which is where PseudoTable finds INSERTED and DELETED. The held-back count
    ''' is sent last.
    ''' </summary>
    Public Class TriggerContext
        Public Table As String, Inserted As TableDef, Deleted As TableDef
    End Class

    Public Module TriggersPart
        Public Sub RegisterStandIn()
            Executor.MoreStatement.Add(Function(x, st) x.RunTriggerDdl(st))
            Translator.MoreNamed.Add(AddressOf PseudoTable)
        End Sub

        ''' <summary>INSERTED and DELETED inside a trigger.</summary>
        Private Function PseudoTable(tr As Translator, n As NamedTableReference, sc As Scope) As String
            If n.SchemaObject.SchemaIdentifier IsNot Nothing OrElse n.SchemaObject.DatabaseIdentifier IsNot Nothing Then Return Nothing
            Dim name = n.SchemaObject.BaseIdentifier.Value
            Dim isIns = name.Equals("inserted", StringComparison.OrdinalIgnoreCase)
            If Not isIns AndAlso Not name.Equals("deleted", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim ss = SessionState.Of(tr.S)
            If ss.Triggers.Count = 0 Then Return Nothing
            Dim t = If(isIns, ss.Triggers.Last.Inserted, ss.Triggers.Last.Deleted)
            Dim src As New Source With {.Alias = If(n.Alias?.Value, name), .Table = t}
            src.Columns.AddRange(t.Columns)
            sc.Sources.Add(src)
            Return t.SqlName & " AS " & Catalog.Q(src.Alias)
        End Function
    End Module

    Partial Public Class Executor
        Friend Function RunTriggerDdl(st As TSqlStatement) As Boolean
            Select Case True
                Case TypeOf st Is TriggerStatementBody
                    Dim b = CType(st, TriggerStatementBody)
                    Dim name = b.Name.BaseIdentifier.Value
                    ' INSTEAD OF triggers and triggers with a database or server scope are
                    ' rejected here, although SQL Server supports both.
                    If b.TriggerObject.TriggerScope <> TriggerScope.Normal OrElse b.TriggerType = TriggerType.InsteadOf Then Throw SqlServerException.Unsupported("this kind of trigger")
                    Dim t As TableDef = Nothing
                    Try
                        t = Tr.ResolveTable(b.TriggerObject.Name)
                    Catch ex As SqlServerException When ex.Number = 208
                    End Try
                    If t Is Nothing OrElse t.Schema <> "" Then Throw New SqlServerException(8197, $"The object '{Translator.TextOf(b.TriggerObject.Name).Replace("[", "").Replace("]", "")}' does not exist or is invalid for this operation.", 16, 1)
                    Dim exists = TriggerExists(name)
                    If TypeOf st Is CreateTriggerStatement AndAlso Catalog.ObjectExists(S, "", name) Then Throw New SqlServerException(2714, $"There is already an object named '{name}' in the database.", 16, 2)
                    If TypeOf st Is AlterTriggerStatement AndAlso Not exists Then Throw SqlServerException.InvalidObject(name)
                    S.Exec("DELETE FROM __tsql_objects WHERE name = @n AND type IN ('TR','TRX'); INSERT INTO __tsql_objects(name, type, parent, definition, created) VALUES (@n, 'TR', @p, @d, datetime('now'))",
                           "@n", name, "@p", t.Name, "@d", Translator.TextOf(st))
                Case TypeOf st Is DropTriggerStatement
                    Dim d = CType(st, DropTriggerStatement)
                    For Each o In d.Objects
                        If Not TriggerExists(o.BaseIdentifier.Value) Then
                            If d.IsIfExists Then Continue For
                            Throw New SqlServerException(3701, $"Cannot drop the trigger '{Translator.TextOf(o).Replace("[", "").Replace("]", "")}', because it does not exist or you do not have permission.", 11, 5)
                        End If
                        S.Exec("DELETE FROM __tsql_objects WHERE name = @n AND type IN ('TR','TRX')", "@n", o.BaseIdentifier.Value)
                    Next
                Case TypeOf st Is EnableDisableTriggerStatement
                    Dim e = CType(st, EnableDisableTriggerStatement)
                    Dim t = Tr.ResolveTable(e.TriggerObject.Name)
                    Dim type = If(e.TriggerEnforcement = TriggerEnforcement.Enable, "TR", "TRX")
                    If e.All Then
                        S.Exec("UPDATE __tsql_objects SET type = @y WHERE parent = @p AND type IN ('TR','TRX')", "@y", type, "@p", t.Name)
                    Else
                        For Each n In e.TriggerNames
                            If S.Exec("UPDATE __tsql_objects SET type = @y WHERE name = @n AND parent = @p AND type IN ('TR','TRX')", "@y", type, "@n", n.BaseIdentifier.Value, "@p", t.Name) = 0 Then
                                Throw New SqlServerException(1088, $"Cannot find the object ""{n.BaseIdentifier.Value}"" because it does not exist or you do not have permissions.", 16, 5)
                            End If
                        Next
                    End If
                Case Else
                    Return False
            End Select
            Threading.Interlocked.Increment(Catalog.Version)
            Sink.StatementDone(0, False, False)
            Return True
        End Function

        Private Function TriggerExists(name As String) As Boolean
            Return CLng(S.Scalar("SELECT count(*) FROM __tsql_objects WHERE name = @n AND type IN ('TR','TRX')", "@n", name)) > 0
        End Function

        ''' <summary>The enabled triggers of a table for one action, in the order they were created.</summary>
        Private Function TriggersOf(t As TableDef, action As TriggerActionType) As List(Of TriggerStatementBody)
            Dim r As New List(Of TriggerStatementBody)
            If t Is Nothing OrElse t.Schema = "temp" Then Return r
            Dim defs As New List(Of String)
            Using rd = S.Query($"SELECT definition FROM {If(t.Schema = "", "", Catalog.Q(t.Schema) & ".")}__tsql_objects WHERE type = 'TR' AND parent = @t ORDER BY id", "@t", t.Name)
                While rd.Read : defs.Add(rd.GetString(0)) : End While
            End Using
            For Each d In defs
                Dim b = CType(ParseDefinition(d), TriggerStatementBody)
                If b.TriggerActions.Any(Function(a) a.TriggerActionType = action) Then r.Add(b)
            Next
            Return r
        End Function

        ''' <summary>Whether an INSERT/UPDATE/DELETE has triggers to fire (the table an alias of UPDATE/DELETE ... FROM names).</summary>
        Private Function HasTriggers(spec As DataModificationSpecification) As Boolean
            Dim nt = TryCast(spec.Target, NamedTableReference)
            If nt Is Nothing Then Return False
            Dim from = If(TypeOf spec Is UpdateSpecification, CType(spec, UpdateSpecification).FromClause, If(TypeOf spec Is DeleteSpecification, CType(spec, DeleteSpecification).FromClause, Nothing))
            If from IsNot Nothing AndAlso nt.SchemaObject.SchemaIdentifier Is Nothing Then
                Dim walk As Func(Of TableReference, NamedTableReference) =
                    Function(r)
                        Select Case True
                            Case TypeOf r Is NamedTableReference
                                Dim n = CType(r, NamedTableReference)
                                Return If(String.Equals(n.Alias?.Value, nt.SchemaObject.BaseIdentifier.Value, StringComparison.OrdinalIgnoreCase), n, Nothing)
                            Case TypeOf r Is JoinTableReference
                                Dim j = CType(r, JoinTableReference)
                                Return If(walk(j.FirstTableReference), walk(j.SecondTableReference))
                            Case TypeOf r Is JoinParenthesisTableReference : Return walk(CType(r, JoinParenthesisTableReference).Join)
                        End Select
                        Return Nothing
                    End Function
                nt = If(from.TableReferences.Select(walk).FirstOrDefault(Function(x) x IsNot Nothing), nt)
            End If
            Dim name = nt.SchemaObject.BaseIdentifier.Value
            If name.StartsWith("#") OrElse name.StartsWith("@") Then Return False
            Try
                Dim schema = S.SchemaOf(nt.SchemaObject.DatabaseIdentifier?.Value)
                Return CLng(S.Scalar($"SELECT count(*) FROM {If(schema = "", "", Catalog.Q(schema) & ".")}__tsql_objects WHERE type = 'TR' AND parent = @t", "@t", name)) > 0
            Catch ex As Exception When TypeOf ex Is SqlServerException OrElse TypeOf ex Is SqliteException
                Return False
            End Try
        End Function

        ''' <summary>Runs an INSERT/UPDATE/DELETE, then the triggers it fires with its rows in INSERTED and DELETED.</summary>
        Private Sub RunDmlWithTriggers(spec As DataModificationSpecification)
            Dim t = Tr(), q As Translated, action As TriggerActionType
            Select Case True
                Case TypeOf spec Is InsertSpecification : q = t.Insert(CType(spec, InsertSpecification)) : action = TriggerActionType.Insert
                Case TypeOf spec Is UpdateSpecification : q = t.Update(CType(spec, UpdateSpecification)) : action = TriggerActionType.Update
                Case Else : q = t.Delete(CType(spec, DeleteSpecification)) : action = TriggerActionType.Delete
            End Select
            Dim isInsert = action = TriggerActionType.Insert
            Dim ss = SessionState.Of(S)
            Dim fire = TriggersOf(q.Target, action)
            If ss.Triggers.Count > 0 AndAlso String.Equals(ss.Triggers.Last.Table, q.Target?.Name, StringComparison.OrdinalIgnoreCase) Then fire.Clear()   ' no direct recursion (RECURSIVE_TRIGGERS OFF)
            If fire.Count = 0 Then RunDml(t, q, isInsert) : Return
            Dim d = ss.Triggers.Count
            If d >= 32 Then Throw New SqlServerException(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).", 16, 1, True)
            Dim ctx As New TriggerContext With {.Table = q.Target.Name, .Inserted = CaptureTable(q.Target, "inserted", d), .Deleted = CaptureTable(q.Target, "deleted", d)}
            Dim rid = Catalog.Q("__trg_rid" & d), cap = Catalog.Q("__trg_cap" & d)
            S.Exec($"CREATE TEMP TABLE IF NOT EXISTS {rid} (rid INTEGER); DELETE FROM temp.{rid}; DELETE FROM {ctx.Inserted.SqlName}; DELETE FROM {ctx.Deleted.SqlName};")
            Dim cols = q.Target.Columns.Select(Function(c) Catalog.Q(c.Name)).ToList
            Dim body = If(isInsert, "", $"INSERT INTO {Catalog.Q(ctx.Deleted.Name)} VALUES ({String.Join(", ", cols.Select(Function(c) "OLD." & c))}); ") &
                       If(action = TriggerActionType.Delete, "", $"INSERT INTO {rid} VALUES (NEW.rowid); ")
            S.Exec($"CREATE TEMP TRIGGER {cap} AFTER {action.ToString.ToUpperInvariant} ON {q.Target.SqlName} FOR EACH ROW BEGIN {body}END")
            Dim defer As New DeferSink(Sink)
            Try
                Call New Executor(S, defer) With {.Frame = Frame}.RunDml(t, q, isInsert)
            Finally
                S.Exec($"DROP TRIGGER IF EXISTS temp.{cap}")
            End Try
            If Not action = TriggerActionType.Delete Then
                S.Exec($"INSERT INTO {ctx.Inserted.SqlName} SELECT {String.Join(", ", cols)} FROM {q.Target.SqlName} WHERE rowid IN (SELECT rid FROM temp.{rid})")
            End If
            ss.Triggers.Add(ctx)
            Try
                ' Triggers fire in the order they were created (by id). SQL Server does not
                ' guarantee any firing order except the first and last trigger set with
                ' sp_settriggerorder.
                For Each b In fire
                    Dim noCount = S.NoCount
                    S.RowCount = defer.Count
                    Try
                        Call New Executor(S, Sink).RunList(b.StatementList.Statements)
                    Catch ex As AbortSignal
                        Throw
                    Catch ex As ReturnSignal
                    Finally
                        S.NoCount = noCount
                    End Try
                Next
            Finally
                ss.Triggers.Remove(ctx)
            End Try
            S.RowCount = defer.Count
            Sink.StatementDone(defer.Count, defer.HasCount, False)
        End Sub

        ''' <summary>The temp table that holds INSERTED or DELETED rows of a table at one trigger nesting level.</summary>
        Private Function CaptureTable(target As TableDef, kind As String, depth As Integer) As TableDef
            Dim name = $"#{kind}~{target.Name}~{depth}"
            Dim shape = Function(x As TableDef) String.Join(",", x.Columns.Select(Function(c) c.Name & " " & If(c.Type, SqlType.VarChar(-1)).ToString))
            Dim t As TableDef = Nothing
            If SessionState.Of(S).Temps.TryGetValue(name, t) AndAlso shape(t) = shape(target) Then Return CreateTemp(t)
            DropTemp(name)
            Dim def As New TableDef With {.Schema = "temp", .Name = name}
            def.Columns.AddRange(target.Columns.Select(Function(c) New ColumnDef With {.Name = c.Name, .Type = If(c.Type, SqlType.VarChar(-1))}))
            Return CreateTemp(def)
        End Function
    End Class
End Namespace
