' Part of the SQL Server stand-in: runs T-SQL batches statement by statement (the interpreter for control flow and
' variables), sending result sets, row counts and errors to the protocol layer through IResultSink.
Namespace Engine
    Public Class ResultColumn
        Public Name As String, Type As SqlType, Nullable As Boolean = True, Identity As Boolean
    End Class

    ''' <summary>What the protocol layer gets from the engine.</summary>
    Public Interface IResultSink
        Sub Columns(cols As IList(Of ResultColumn))
        Sub Row(values As Object())
        ''' <summary>The end of a statement: its row count (when it has one) and whether it failed.</summary>
        Sub StatementDone(count As Long, hasCount As Boolean, isError As Boolean)
        ''' <summary>An ERROR (isError) or INFO message.</summary>
        Sub Message(ex As SqlServerException, isError As Boolean)
        ''' <summary>8 begin, 9 commit, 10 rollback (ENVCHANGE types).</summary>
        Sub TransactionChanged(kind As Integer, descriptor As Long)
        Sub DatabaseChanged(newName As String, oldName As String)
    End Interface

    Public Class Variable
        Public Name As String, Type As SqlType, Value As Object = DBNull.Value
    End Class

    ''' <summary>The variables of a batch or a procedure call.</summary>
    Public Class Frame
        Private ReadOnly vars As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        Public Function Find(name As String) As Variable
            Dim v As Variable = Nothing
            vars.TryGetValue(name, v)
            Return v
        End Function
        Public Function Declare_(name As String, t As SqlType) As Variable
            ' A repeated DECLARE throws here each time it runs, so a DECLARE inside a WHILE body
            ' fails on the loop's second pass, while SQL Server compiles declarations once per
            ' batch and lets the loop repeat.
            If vars.ContainsKey(name) Then Throw New SqlServerException(134, $"The variable name '{name}' has already been declared. Variable names must be unique within a query batch or stored procedure.", 15, 1, True)
            Dim v As New Variable With {.Name = name, .Type = t}
            vars(name) = v
            Return v
        End Function
    End Class

    Public Class ReturnSignal
        Inherits Exception
        Public Value As Integer
    End Class
    Public Class LoopSignal
        Inherits Exception
        Public IsBreak As Boolean
    End Class

    Partial Public Class Executor
        Public ReadOnly S As Session
        Public ReadOnly Sink As IResultSink
        Public Frame As New Frame
        Public Shared ReadOnly ParserFactory As Func(Of TSqlParser) = Function() New TSql160Parser(True)

        Sub New(session As Session, sink As IResultSink)
            S = session : Me.Sink = sink
        End Sub

        Public Shared Function Parse(text As String) As TSqlScript
            Dim errs As IList(Of ParseError) = Nothing
            Dim script = CType(ParserFactory().Parse(New StringReader(text), errs), TSqlScript)
            ' ScriptDom cannot read a window frame "ROWS BETWEEN n PRECEDING AND CURRENT ROW" inside a bracketed
            ' comparison (CASE WHEN (SUM(x) OVER (...)) > 0), which SQL Server accepts: the one-bound form means the same.
            Dim frame = System.Text.RegularExpressions.Regex.Replace(text, "\b(ROWS|RANGE)\s+BETWEEN\s+(UNBOUNDED|\d+)\s+PRECEDING\s+AND\s+CURRENT\s+ROW\b", "$1 $2 PRECEDING", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            If errs.Count > 0 AndAlso frame <> text Then script = CType(ParserFactory().Parse(New StringReader(frame), errs), TSqlScript)
            If errs.Count > 0 Then
                Dim e = errs(0)
                Dim near = e.Message
                Dim m = System.Text.RegularExpressions.Regex.Match(e.Message, "near (.*?)\.?$")
                If m.Success Then near = $"Incorrect syntax near '{m.Groups(1).Value.Trim("'"c)}'." Else near = "Incorrect syntax: " & e.Message
                Throw New SqlServerException(102, near, 15, 1, True) With {.LineNumber = e.Line}
            End If
            If script.Batches.Count > 1 Then Throw New SqlServerException(102, "Incorrect syntax near 'GO'.", 15, 1, True)
            Return script
        End Function

        ''' <summary>Runs a batch; errors go to the sink as SQL Server sends them.</summary>
        Public Sub RunBatch(text As String)
            Dim script As TSqlScript
            Try
                script = Parse(text)
            Catch ex As SqlServerException
                Fail(ex)
                Return
            End Try
            If script.Batches.Count = 0 Then Return
            Try
                RunList(script.Batches(0).Statements)
            Catch ex As ReturnSignal
            End Try
        End Sub

        Private Sub Fail(ex As SqlServerException)
            S.LastError = ex.Number
            Sink.Message(ex, True)
            Sink.StatementDone(0, False, True)
        End Sub

        ''' <summary>Runs statements; a statement-level error is reported and the next statement runs, a batch-level one ends the list.</summary>
        Public Sub RunList(list As IEnumerable(Of TSqlStatement))
            For Each st In list
                Try
                    S.LastError = 0
                    Run(st)
                Catch ex As SqlServerException
                    Fail(ex)
                    If ex.AbortsBatch Then Throw New AbortSignal With {.Value = -6}
                Catch ex As SqliteException
                    Fail(SqlServerException.FromSqlite(ex))
                Catch ex As Exception When Not TypeOf ex Is ReturnSignal AndAlso Not TypeOf ex Is LoopSignal
                    Console.Error.WriteLine($"spid {S.Spid}: {ex}")
                    Fail(New SqlServerException(50000, "The SQL Server stand-in failed on this statement: " & ex.Message, 16, 1, True))
                    Throw New AbortSignal With {.Value = -6}
                End Try
            Next
        End Sub

        Private Sub Done(count As Long)
            S.RowCount = count
            Sink.StatementDone(count, Not S.NoCount, False)
        End Sub

        Public Sub Run(st As TSqlStatement)
            StatementNow = Date.Now
            If RunAsGuest(st) Then Return
            If BeforeStatement.Any(Function(h) h(Me, st)) Then Return
            Select Case True
                Case TypeOf st Is SelectStatement : RunSelect(CType(st, SelectStatement))
                Case TypeOf st Is InsertStatement
                    Dim t = Tr()
                    RunDml(t, t.Insert(CType(st, InsertStatement).InsertSpecification), True)
                Case TypeOf st Is UpdateStatement
                    Dim t = Tr()
                    RunDml(t, t.Update(CType(st, UpdateStatement).UpdateSpecification), False)
                Case TypeOf st Is DeleteStatement
                    Dim t = Tr()
                    RunDml(t, t.Delete(CType(st, DeleteStatement).DeleteSpecification), False)
                Case TypeOf st Is CreateTableStatement : CreateTable(CType(st, CreateTableStatement)) : Sink.StatementDone(0, False, False)
                Case TypeOf st Is DropTableStatement
                    Dim d = CType(st, DropTableStatement)
                    For Each o In d.Objects
                        Dim name = o.BaseIdentifier.Value
                        Dim schema = If(name.StartsWith("#"), "temp", S.SchemaOf(o.DatabaseIdentifier?.Value))
                        Dim t = Catalog.GetTable(S, schema, name)
                        If t Is Nothing Then
                            If d.IsIfExists Then Continue For
                            Throw New SqlServerException(3701, $"Cannot drop the table '{name}', because it does not exist or you do not have permission.", 11, 5)
                        End If
                        Catalog.DropTable(S, t)
                    Next
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is CreateDatabaseStatement
                    Databases.Create(CType(st, CreateDatabaseStatement).DatabaseName.Value)
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is UseStatement
                    Dim old = S.Database
                    S.UseDatabase(CType(st, UseStatement).DatabaseName.Value)
                    Sink.DatabaseChanged(S.Database, old)
                    Sink.Message(New SqlServerException(5701, $"Changed database context to '{S.Database}'.", 0, 1), False)
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is BeginTransactionStatement
                    Dim wasOpen = S.TranCount > 0
                    Dim d = S.BeginTran()
                    If Not wasOpen Then Sink.TransactionChanged(8, d)
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is CommitTransactionStatement
                    Dim d = S.TranDescriptor
                    S.CommitTran()
                    If S.TranCount = 0 Then Sink.TransactionChanged(9, d)
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is RollbackTransactionStatement
                    Dim d = S.TranDescriptor
                    S.RollbackTran()
                    Sink.TransactionChanged(10, d)
                    Sink.StatementDone(0, False, False)
                Case TypeOf st Is DeclareVariableStatement
                    For Each el In CType(st, DeclareVariableStatement).Declarations
                        Dim v = Frame.Declare_(el.VariableName.Value, SqlType.FromRef(el.DataType))
                        If el.Value IsNot Nothing Then v.Value = Eval(el.Value, v.Type)
                    Next
                Case TypeOf st Is SetVariableStatement
                    Dim sv = CType(st, SetVariableStatement)
                    Dim v = Frame.Find(sv.Variable.Name)
                    ' The undeclared-variable error is found only when this SET runs, so the
                    ' statements before it in the batch have already run, unlike SQL Server, which
                    ' rejects the batch when compiling it.
                    If v Is Nothing Then Throw New SqlServerException(137, $"Must declare the scalar variable ""{sv.Variable.Name}"".", 15, 2, True)
                    If sv.AssignmentKind = AssignmentKind.Equals Then
                        v.Value = Eval(sv.Expression, v.Type)
                    Else
                        Dim t = Tr()
                        v.Value = Value(t, t.Coerce(t.Arith(t.Var(v.Name), t.Expr(sv.Expression, New Scope(Nothing)), CompoundOpOf(sv.AssignmentKind)), v.Type, False))
                    End If
                Case TypeOf st Is PredicateSetStatement
                    Dim p = CType(st, PredicateSetStatement)
                    ' Only NOCOUNT and FMTONLY take effect; other options of this statement, such
                    ' as ANSI_NULLS or XACT_ABORT, are accepted with no effect, while SQL Server
                    ' changes null comparison and error handling by them.
                    If p.Options.HasFlag(SetOptions.NoCount) Then S.NoCount = p.IsOn
                    If p.Options.HasFlag(SetOptions.FmtOnly) Then S.FmtOnly = p.IsOn
                Case TypeOf st Is SetIdentityInsertStatement
                    Dim p = CType(st, SetIdentityInsertStatement)
                    Dim t = Tr.ResolveTable(p.Table)
                    ' Turning IDENTITY_INSERT on for a second table silently replaces the first
                    ' here, where SQL Server raises error 8107; turning it off names any table and
                    ' clears it.
                    S.IdentityInsert = If(p.IsOn, t.Name, Nothing)
                ' Rows are not capped by SET ROWCOUNT and SAVE TRANSACTION makes no savepoint
                ' here, unlike SQL Server.
                Case TypeOf st Is SetTransactionIsolationLevelStatement, TypeOf st Is SetStatisticsStatement, TypeOf st Is SetOnOffStatement,
                     TypeOf st Is SetCommandStatement, TypeOf st Is SetRowCountStatement, TypeOf st Is SaveTransactionStatement
                    ' accepted; SQLite needs none of them
                Case TypeOf st Is IfStatement
                    Dim i = CType(st, IfStatement)
                    If Test(i.Predicate) Then
                        RunList({i.ThenStatement})
                    ElseIf i.ElseStatement IsNot Nothing Then
                        RunList({i.ElseStatement})
                    End If
                Case TypeOf st Is WhileStatement
                    Dim w = CType(st, WhileStatement)
                    While Test(w.Predicate)
                        Try
                            RunList({w.Statement})
                        Catch ex As LoopSignal
                            If ex.IsBreak Then Exit While
                        End Try
                    End While
                Case TypeOf st Is BreakStatement : Throw New LoopSignal With {.IsBreak = True}
                Case TypeOf st Is ContinueStatement : Throw New LoopSignal
                Case TypeOf st Is BeginEndBlockStatement : RunList(CType(st, BeginEndBlockStatement).StatementList.Statements)
                Case TypeOf st Is ReturnStatement
                    Dim r = CType(st, ReturnStatement)
                    Throw New ReturnSignal With {.Value = If(r.Expression Is Nothing, 0, CInt(Eval(r.Expression, SqlType.Int)))}
                Case TypeOf st Is PrintStatement
                    Dim v = Eval(CType(st, PrintStatement).Expression, SqlType.VarChar(8000))
                    Sink.Message(New SqlServerException(0, If(TypeOf v Is DBNull, "", CStr(v)), 0, 1), False)
                Case Else
                    If Not RunMore(st) Then Throw SqlServerException.Unsupported("the statement " & st.GetType.Name.Replace("Statement", "").ToUpperInvariant)
            End Select
        End Sub

        ''' <summary>A write of a session with no transaction while another session's transaction holds its database (see
        ''' Session): it runs in that transaction, in a savepoint. Where it touches rows the transaction wrote, it waits for the
        ''' transaction's end as SQL Server's lock does, until the client cancels it. False when no transaction holds the database.</summary>
        Private Function RunAsGuest(st As TSqlStatement) As Boolean
            Dim spec As DataModificationSpecification = Nothing
            Select Case True
                Case TypeOf st Is InsertStatement : spec = CType(st, InsertStatement).InsertSpecification
                Case TypeOf st Is UpdateStatement : spec = CType(st, UpdateStatement).UpdateSpecification
                Case TypeOf st Is DeleteStatement : spec = CType(st, DeleteStatement).DeleteSpecification
                Case Else : Return False
            End Select
            Dim target = TryCast(spec.Target, NamedTableReference)
            If S.TranCount > 0 OrElse target Is Nothing OrElse target.SchemaObject.DatabaseIdentifier IsNot Nothing Then Return False
            Dim host = S.Holder
            If host Is Nothing Then Return False
            ' temp tables and table variables live in the session's own connection
            If st.ScriptTokenStream.Skip(st.FirstTokenIndex).Take(st.LastTokenIndex - st.FirstTokenIndex + 1).Any(Function(k) k.Text.StartsWith("#") OrElse (k.TokenType = TSqlTokenType.Variable AndAlso Not k.Text.StartsWith("@@") AndAlso If(Frame.Find(k.Text)?.Type?.Name, "table") = "table")) Then Return False
            SyncLock host.Gate
                If Not host.Holds(S.File) Then Return False
                Dim g As New Session With {.Conn = host.Conn, .Database = S.Database, .NoCount = S.NoCount, .IdentityInsert = S.IdentityInsert}
                Dim rec As New Recorder, rows As HashSet(Of (String, Long))
                host.Exec("SAVEPOINT guest")
                host.GuestRows = New HashSet(Of (String, Long))
                Try
                    Call New Executor(g, rec) With {.Frame = Frame}.Run(st)
                Catch
                    If host.Holds(S.File) Then host.Exec("ROLLBACK TO guest; RELEASE guest")
                    Throw
                Finally
                    rows = host.GuestRows : host.GuestRows = Nothing
                End Try
                If Not host.Conflicts(rows) Then
                    host.Exec("RELEASE guest")
                    Dim fr = Frame, db = S.Database, ii = S.IdentityInsert
                    host.Guests.Add(Sub()
                                        Try
                                            Call New Executor(New Session With {.Conn = host.Conn, .Database = db, .IdentityInsert = ii}, New Recorder) With {.Frame = fr}.Run(st)
                                        Catch ex As Exception
                                            Console.Error.WriteLine($"spid {host.Spid}: a guest's write, run again after the rollback, failed: {ex.Message}")
                                        End Try
                                    End Sub)
                    S.RowCount = g.RowCount
                    If Not TypeOf g.LastIdentity Is DBNull Then S.LastIdentity = g.LastIdentity
                    rec.Sent.ForEach(Sub(a) a(Sink))
                    Return True
                End If
                host.Exec("ROLLBACK TO guest; RELEASE guest")
            End SyncLock
            Do While host.Holds(S.File)
                If S.Interrupted Then Throw New SqlServerException(3617, "The query was cancelled by the client.", 16, 1, True)
                Thread.Sleep(20)
            Loop
            Return RunAsGuest(st)
        End Function

        ''' <summary>Keeps what a guest's statement sends until the statement stands.</summary>
        Private Class Recorder
            Implements IResultSink
            Public ReadOnly Sent As New List(Of Action(Of IResultSink))
            Public Sub Columns(cols As IList(Of ResultColumn)) Implements IResultSink.Columns
                Sent.Add(Sub(k) k.Columns(cols))
            End Sub
            Public Sub Row(values() As Object) Implements IResultSink.Row
                Sent.Add(Sub(k) k.Row(values))
            End Sub
            Public Sub StatementDone(count As Long, hasCount As Boolean, isError As Boolean) Implements IResultSink.StatementDone
                Sent.Add(Sub(k) k.StatementDone(count, hasCount, isError))
            End Sub
            Public Sub Message(ex As SqlServerException, isError As Boolean) Implements IResultSink.Message
                Sent.Add(Sub(k) k.Message(ex, isError))
            End Sub
            Public Sub TransactionChanged(kind As Integer, descriptor As Long) Implements IResultSink.TransactionChanged
                Sent.Add(Sub(k) k.TransactionChanged(kind, descriptor))
            End Sub
            Public Sub DatabaseChanged(newName As String, oldName As String) Implements IResultSink.DatabaseChanged
                Sent.Add(Sub(k) k.DatabaseChanged(newName, oldName))
            End Sub
        End Class

        Private Shared Function CompoundOpOf(k As AssignmentKind) As BinaryExpressionType
            Select Case k
                Case AssignmentKind.AddEquals : Return BinaryExpressionType.Add
                Case AssignmentKind.SubtractEquals : Return BinaryExpressionType.Subtract
                Case AssignmentKind.MultiplyEquals : Return BinaryExpressionType.Multiply
                Case AssignmentKind.DivideEquals : Return BinaryExpressionType.Divide
                Case Else : Return BinaryExpressionType.Modulo
            End Select
        End Function

        Public Function Tr() As Translator
            Return New Translator(S, Frame)
        End Function

        ' ---------------------------------------------------------------- running translated SQL
        Public Function Command(t As Translator, sql As String) As SqliteCommand
            Dim c = S.Command(sql)
            For Each kv In t.UsedVars
                c.Parameters.AddWithValue(kv.Key, If(kv.Value.Type Is Nothing, kv.Value.Value, kv.Value.Type.ToStorage(kv.Value.Value)))
            Next
            Return c
        End Function

        ''' <summary>The value of a translated expression as the CLR value of its type.</summary>
        Public Function Value(t As Translator, e As TExpr) As Object
            If e.IsConst Then Return If(e.Type Is Nothing, e.Value, Conversions.Convert(e.Value, e.Type))
            Try
                Using c = Command(t, "SELECT " & e.Sql)
                    Dim v = c.ExecuteScalar
                    Return If(e.Type Is Nothing, If(v, DBNull.Value), e.Type.FromStorage(v))
                End Using
            Catch ex As SqliteException
                Throw SqlServerException.FromSqlite(ex)
            End Try
        End Function

        ''' <summary>Evaluates an expression (SET, DECLARE, RETURN, PRINT) as type target.</summary>
        Public Function Eval(e As ScalarExpression, target As SqlType) As Object
            Dim t = Tr()
            Return Value(t, t.Coerce(t.Expr(e, New Scope(Nothing)), target, False))
        End Function

        Public Function Test(b As BooleanExpression) As Boolean
            Dim t = Tr()
            Dim sql = "SELECT CASE WHEN " & t.Bool(b, New Scope(Nothing)) & " THEN 1 ELSE 0 END"
            Try
                Using c = Command(t, sql)
                    Return CLng(c.ExecuteScalar) = 1
                End Using
            Catch ex As SqliteException
                Throw SqlServerException.FromSqlite(ex)
            End Try
        End Function

        ''' <summary>Runs a query: its rows with the types of its columns (unknown ones typed by their values).</summary>
        Public Function Fetch(t As Translator, q As Translated, ByRef cols As List(Of ResultColumn)) As List(Of Object())
            Dim rows As New List(Of Object())
            Try
                Using c = Command(t, q.Sql), r = c.ExecuteReader
                    Dim n = q.Columns.Count
                    While r.Read
                        Dim row(n - 1) As Object
                        For i = 0 To n - 1
                            Dim v = r.GetValue(i)
                            Dim ty = q.Columns(i).Type
                            row(i) = If(ty Is Nothing, v, ty.FromStorage(v))
                        Next
                        rows.Add(row)
                    End While
                End Using
            Catch ex As SqliteException
                Throw SqlServerException.FromSqlite(ex)
            End Try
            cols = New List(Of ResultColumn)
            For i = 0 To q.Columns.Count - 1
                Dim ty = q.Columns(i).Type
                If ty Is Nothing Then
                    Dim k = i
                    Dim vals = rows.Select(Function(rw) rw(k)).Where(Function(v) Not TypeOf v Is DBNull).ToList
                    ' A column of unknown type is typed from the values fetched, as int when all
                    ' are null, while SQL Server types it from the expression, so the same query
                    ' can report different column types here depending on its rows.
                    ty = If(vals.Count = 0, SqlType.Int, SqlType.OfValue(If(vals.FirstOrDefault(Function(v) TypeOf v Is Double), vals(0))))
                    If ty.Name = "int" AndAlso vals.Any(Function(v) TypeOf v Is Long AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue)) Then ty = SqlType.BigInt
                    If ty.Family = TypeFamily.Str Then ty = SqlType.VarChar(Math.Max(1, vals.Max(Function(v) Conversions.ToText(v).Length)))
                    For Each rw In rows
                        rw(i) = ty.FromStorage(rw(i))
                    Next
                End If
                cols.Add(New ResultColumn With {.Name = q.Columns(i).Name, .Type = ty, .Identity = q.Columns(i).Identity})
            Next
            Return rows
        End Function

        Private Sub RunSelect(st As SelectStatement)
            If st.Into IsNot Nothing Then
                SelectInto(st)
                Return
            End If
            Dim t = Tr()
            Dim q = t.Query(st.QueryExpression, Nothing, True)
            ' With FMTONLY on, the query still runs under LIMIT 0, so with no rows back Fetch
            ' types every column of unknown type as int, while SQL Server reports the column's own
            ' type without running the query.
            If S.FmtOnly Then q.Sql = "SELECT * FROM (" & q.Sql & ") LIMIT 0"
            Dim cols As List(Of ResultColumn) = Nothing
            Dim rows = Fetch(t, q, cols)
            If q.Columns.Any(Function(c) c.Variable IsNot Nothing) Then
                If rows.Count > 0 Then
                    Dim last = rows.Last
                    For i = 0 To q.Columns.Count - 1
                        Dim v = Frame.Find(q.Columns(i).Variable)
                        If v Is Nothing Then Throw New SqlServerException(137, $"Must declare the scalar variable ""{q.Columns(i).Variable}"".", 15, 2, True)
                        v.Value = Conversions.Convert(last(i), v.Type)
                    Next
                End If
                S.RowCount = rows.Count
                Return
            End If
            Sink.Columns(cols)
            For Each r In rows
                Sink.Row(r)
            Next
            Done(rows.Count)
        End Sub

        Private Sub RunDml(t As Translator, q As Translated, isInsert As Boolean)
            Dim n As Integer
            Try
                Using c = Command(t, q.Sql)
                    n = c.ExecuteNonQuery
                End Using
            Catch ex As SqliteException
                If ex.Message.Contains("FOREIGN KEY constraint failed") AndAlso ForeignKeyConflict IsNot Nothing Then Throw ForeignKeyConflict(Me, t, q)
                Dim m = System.Text.RegularExpressions.Regex.Match(ex.Message, "UNIQUE constraint failed: ([^']*)")
                If m.Success AndAlso q.Target IsNot Nothing Then
                    Dim cols = String.Join(",", m.Groups(1).Value.Split(","c).Select(Function(x) x.Trim.Substring(x.Trim.IndexOf("."c) + 1)))
                    Dim p = If(q.Target.Schema = "", "", Catalog.Q(q.Target.Schema) & ".")
                    Using r = S.Query($"SELECT name, type FROM {p}__tsql_objects WHERE parent = @t AND type IN ('PK','UQ') AND definition = @c COLLATE NOCASE", "@t", q.Target.Name, "@c", cols)
                        If r.Read Then
                            ' The object is always named under dbo, whatever the table's schema,
                            ' and no duplicate key value follows, while SQL Server names the
                            ' table's own schema and appends the duplicate value.
                            Throw New SqlServerException(2627, $"Violation of {If(r.GetString(1) = "PK", "PRIMARY KEY", "UNIQUE KEY")} constraint '{r.GetString(0)}'. Cannot insert duplicate key in object 'dbo.{q.Target.Name}'.", 14, 1)
                        End If
                    End Using
                End If
                Throw SqlServerException.FromSqlite(ex, q.Target?.Name, S.Database)
            End Try
            If isInsert AndAlso n > 0 AndAlso q.Target?.IdentityColumn IsNot Nothing Then S.LastIdentity = Catalog.CurrentIdentity(S, q.Target)
            Done(n)
        End Sub

        ''' <summary>The SQL Server error naming the foreign key a failed INSERT/UPDATE/DELETE conflicted with (added with the DDL).</summary>
        Public Shared ForeignKeyConflict As Func(Of Executor, Translator, Translated, SqlServerException)

        ''' <summary>SELECT ... INTO: a new table with the query's columns and types, filled by the query.</summary>
        Private Sub SelectInto(st As SelectStatement)
            Dim t = Tr()
            Dim q = t.Query(st.QueryExpression, Nothing, True)
            Dim name = st.Into.BaseIdentifier.Value
            Dim schema = If(name.StartsWith("#"), "temp", S.SchemaOf(st.Into.DatabaseIdentifier?.Value))
            If Catalog.ObjectExists(S, schema, name) Then Throw New SqlServerException(2714, $"There is already an object named '{name}' in the database.", 16, 6)
            Dim def As New TableDef With {.Schema = schema, .Name = name}
            For Each c In q.Columns
                If c.Name = "" Then Throw New SqlServerException(1038, "An object or column name is missing or empty. For SELECT INTO statements, verify each column has a name.", 15, 5, True)
                ' A query column of unknown type becomes varchar(max) in the new table, where SQL
                ' Server gives it the type of its expression.
                def.Columns.Add(New ColumnDef With {.Name = c.Name, .Type = If(c.Type, SqlType.VarChar(-1))})
            Next
            Catalog.CreateTable(S, def, New List(Of KeyDef))
            Dim n As Integer
            Try
                Using c = Command(t, $"INSERT INTO {def.SqlName} SELECT * FROM ({q.Sql})")
                    n = c.ExecuteNonQuery
                End Using
            Catch ex As SqliteException
                Throw SqlServerException.FromSqlite(ex, name, S.Database)
            End Try
            Done(n)
        End Sub

        ' ---------------------------------------------------------------- CREATE TABLE
        Private Sub CreateTable(st As CreateTableStatement)
            Dim n = st.SchemaObjectName
            Dim name = n.BaseIdentifier.Value
            Dim schema = If(name.StartsWith("#"), "temp", S.SchemaOf(n.DatabaseIdentifier?.Value))
            If Catalog.ObjectExists(S, schema, name) Then Throw New SqlServerException(2714, $"There is already an object named '{name}' in the database.", 16, 6)
            Dim t As New TableDef With {.Schema = schema, .Name = name}
            Dim keys As New List(Of KeyDef)
            For Each cd In st.Definition.ColumnDefinitions
                If cd.DataType Is Nothing Then Continue For    ' a computed column: AfterCreateTable adds it
                Dim c As New ColumnDef With {.Name = cd.ColumnIdentifier.Value, .Type = SqlType.FromRef(cd.DataType)}
                If cd.IdentityOptions IsNot Nothing Then
                    c.Identity = True : c.Nullable = False
                    If cd.IdentityOptions.IdentitySeed IsNot Nothing Then t.IdentitySeed = CLng(Eval(cd.IdentityOptions.IdentitySeed, SqlType.BigInt))
                    If cd.IdentityOptions.IdentityIncrement IsNot Nothing Then t.IdentityIncr = CLng(Eval(cd.IdentityOptions.IdentityIncrement, SqlType.BigInt))
                End If
                If cd.DefaultConstraint IsNot Nothing Then c.DefaultSql = Translator.TextOf(cd.DefaultConstraint.Expression)
                For Each k In cd.Constraints
                    Select Case True
                        Case TypeOf k Is NullableConstraintDefinition : c.Nullable = CType(k, NullableConstraintDefinition).Nullable AndAlso Not c.Identity
                        Case TypeOf k Is UniqueConstraintDefinition
                            Dim u = CType(k, UniqueConstraintDefinition)
                            keys.Add(New KeyDef With {.Name = u.ConstraintIdentifier?.Value, .PrimaryKey = u.IsPrimaryKey, .Columns = New List(Of String) From {c.Name}})
                            If u.IsPrimaryKey Then c.Nullable = False
                        Case TypeOf k Is DefaultConstraintDefinition : c.DefaultSql = Translator.TextOf(CType(k, DefaultConstraintDefinition).Expression)
                    End Select
                Next
                t.Columns.Add(c)
            Next
            For Each k In st.Definition.TableConstraints
                Dim u = TryCast(k, UniqueConstraintDefinition)
                ' Only PRIMARY KEY and UNIQUE table constraints are kept by this method; others,
                ' such as CHECK, are skipped here, while SQL Server enforces them.
                If u Is Nothing Then Continue For
                Dim kd As New KeyDef With {.Name = u.ConstraintIdentifier?.Value, .PrimaryKey = u.IsPrimaryKey}
                For Each col In u.Columns
                    Dim cn = col.Column.MultiPartIdentifier.Identifiers.Last.Value
                    Dim c = t.Find(cn)
                    If c Is Nothing Then Throw New SqlServerException(1911, $"Column name '{cn}' does not exist in the target table or view.", 16, 1)
                    kd.Columns.Add(c.Name)
                    If u.IsPrimaryKey Then c.Nullable = False
                Next
                keys.Add(kd)
            Next
            Catalog.CreateTable(S, t, keys)
            AfterCreateTable?.Invoke(Me, st, t)
        End Sub
        ''' <summary>What CREATE TABLE leaves to the DDL part (computed columns, foreign keys, named defaults).</summary>
        Public Shared AfterCreateTable As Action(Of Executor, CreateTableStatement, TableDef)
    End Class
End Namespace
