' Part of the SQL Server stand-in: CREATE / ALTER / DROP VIEW. A view's query is translated once, when it is made, into a
' SQLite view; its column types go into __tsql_columns (as a table's do) and its T-SQL into __tsql_objects (type V).
Namespace Engine
    Public Class Views
        Public Shared Sub RegisterStandIn()
            Executor.MoreStatement.Add(AddressOf Run)
        End Sub

        Private Shared Function Run(x As Executor, st As TSqlStatement) As Boolean
            Select Case True
                Case TypeOf st Is ViewStatementBody : Make(x, CType(st, ViewStatementBody))
                Case TypeOf st Is DropViewStatement
                    Dim d = CType(st, DropViewStatement)
                    For Each o In d.Objects
                        Dim schema = x.S.SchemaOf(o.DatabaseIdentifier?.Value)
                        If Not Exists(x.S, schema, o.BaseIdentifier.Value) Then
                            If d.IsIfExists Then Continue For
                            Throw New SqlServerException(3701, $"Cannot drop the view '{o.BaseIdentifier.Value}', because it does not exist or you do not have permission.", 11, 1)
                        End If
                        Drop(x.S, schema, o.BaseIdentifier.Value)
                    Next
                Case Else : Return False
            End Select
            x.Sink.StatementDone(0, False, False)
            Return True
        End Function

        Private Shared Function Exists(s As Session, schema As String, name As String) As Boolean
            Return s.Scalar($"SELECT count(*) FROM {If(schema = "", "", Catalog.Q(schema) & ".")}sqlite_master WHERE type = 'view' AND name = @n COLLATE NOCASE", "@n", name) > 0
        End Function

        Private Shared Sub Drop(s As Session, schema As String, name As String)
            Dim p = If(schema = "", "", Catalog.Q(schema) & ".")
            Dim real = CStr(s.Scalar($"SELECT name FROM {p}sqlite_master WHERE type = 'view' AND name = @n COLLATE NOCASE", "@n", name))
            s.Exec($"DROP VIEW {p}{Catalog.Q(real)}; DELETE FROM {p}__tsql_columns WHERE tbl = @n; DELETE FROM {p}__tsql_objects WHERE name = @n AND type = 'V'", "@n", real)
            Threading.Interlocked.Increment(Catalog.Version)
        End Sub

        Private Shared Sub Make(x As Executor, v As ViewStatementBody)
            Dim s = x.S, n = v.SchemaObjectName
            Dim name = n.BaseIdentifier.Value
            Dim schema = s.SchemaOf(n.DatabaseIdentifier?.Value)
            Dim had = Exists(s, schema, name)
            Select Case True
                Case TypeOf v Is AlterViewStatement
                    If Not had Then Throw SqlServerException.InvalidObject(name)
                Case TypeOf v Is CreateViewStatement
                    If Catalog.ObjectExists(s, schema, name) Then Throw New SqlServerException(2714, $"There is already an object named '{name}' in the database.", 16, 3)
            End Select
            Dim qs = TryCast(v.SelectStatement.QueryExpression, QuerySpecification)
            ' Only TOP and OFFSET lift this error here, so a view whose ORDER BY comes with FOR
            ' XML alone is refused, whereas SQL Server accepts it.
            If v.SelectStatement.QueryExpression.OrderByClause IsNot Nothing AndAlso (qs Is Nothing OrElse qs.TopRowFilter Is Nothing) AndAlso v.SelectStatement.QueryExpression.OffsetClause Is Nothing Then
                Throw New SqlServerException(1033, "The ORDER BY clause is invalid in views, inline functions, derived tables, subqueries, and common table expressions, unless TOP, OFFSET or FOR XML is also specified.", 15, 1)
            End If
            Dim tr = x.Tr
            Dim q = tr.Query(v.SelectStatement.QueryExpression, Nothing, True, If(v.Columns.Count > 0, v.Columns.Select(Function(c) c.Value).ToList, Nothing))
            If v.Columns.Count > 0 AndAlso v.Columns.Count <> q.Columns.Count Then
                Throw New SqlServerException(If(v.Columns.Count > q.Columns.Count, 8158, 8159), $"'{name}' has {If(v.Columns.Count > q.Columns.Count, "more", "fewer")} columns than were specified in the column list.", 16, 1)
            End If
            If tr.UsedVars.Count > 0 Then Throw New SqlServerException(4104, "Views or functions cannot reference variables.", 16, 1)
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To q.Columns.Count - 1
                Dim c = q.Columns(i)
                If c.Name = "" Then Throw New SqlServerException(4511, $"Create View or Function failed because no column name was specified for column {i + 1}.", 16, 1)
                If Not seen.Add(c.Name) Then Throw New SqlServerException(4506, $"Column names in each view or function must be unique. Column name '{c.Name}' in view or function '{name}' is specified more than once.", 16, 1)
            Next
            Dim p = If(schema = "", "", Catalog.Q(schema) & ".")
            Dim own = s.TranCount = 0
            If own Then s.Exec("BEGIN IMMEDIATE")
            Try
                If had Then Drop(s, schema, name)
                s.Exec($"CREATE VIEW {p}{Catalog.Q(name)} AS {q.Sql}")
                For i = 0 To q.Columns.Count - 1
                    ' A column whose type the translation could not work out is recorded as int in
                    ' this stub, whereas SQL Server gives each view column the type of its
                    ' expression.
                    s.Exec($"INSERT INTO {p}__tsql_columns VALUES (@t, @c, @o, @y, 1, NULL)", "@t", name, "@c", q.Columns(i).Name, "@o", i, "@y", If(q.Columns(i).Type, SqlType.Int).ToString)
                Next
                s.Exec($"INSERT INTO {p}__tsql_objects(name, type, definition, created) VALUES (@n, 'V', @d, datetime('now'))", "@n", name, "@d", Translator.TextOf(v))
                If own Then s.Exec("COMMIT")
            Catch
                If own Then s.Exec("ROLLBACK")
                Throw
            End Try
            Threading.Interlocked.Increment(Catalog.Version)
        End Sub
    End Class
End Namespace
