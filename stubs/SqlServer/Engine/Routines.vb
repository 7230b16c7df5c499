' Part of the SQL Server stand-in: what the interpreter adds for procedure bodies — the statement hook of the later
' parts (BeforeStatement), table variables, INSERT ... EXEC, cursors and @@FETCH_STATUS, and each session's state for them.
Namespace Engine
    ''' <summary>A session's cursors, table variables and trigger context (gone with its SQLite connection).</summary>
    Public Class SessionState
        Public Conn As SqliteConnection
        Public ReadOnly Cursors As New Dictionary(Of String, Cursor)(StringComparer.OrdinalIgnoreCase)
        Public FetchStatus As Integer = -1, NextId As Integer
        Public ReadOnly TableVars As New List(Of (Frame As WeakReference(Of Frame), Name As String))
        Public ReadOnly Triggers As New List(Of TriggerContext)
        ''' <summary>The stand-in's own temp tables; they have no rows in the catalog tables, which would hide the database's own.</summary>
        Public ReadOnly Temps As New Dictionary(Of String, TableDef)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly All As New Runtime.CompilerServices.ConditionalWeakTable(Of Session, SessionState)

        Public Shared Function [Of](s As Session) As SessionState
            Dim st = All.GetValue(s, Function(x) New SessionState)
            If st.Conn IsNot s.Conn Then
                st.Conn = s.Conn : st.Cursors.Clear() : st.TableVars.Clear() : st.Triggers.Clear() : st.Temps.Clear() : st.FetchStatus = -1
            End If
            Return st
        End Function
    End Class

    Public Class Cursor
        Public Query As SelectStatement, Rows As List(Of Object()), Pos As Integer = -1
    End Class

    ''' <summary>Passes everything on but keeps the statement's DONE, sent after its triggers have run.</summary>
    Public Class DeferSink
        Implements IResultSink
        Public ReadOnly Inner As IResultSink, Collect As Boolean
        Public Count As Long, HasCount As Boolean
        Public Cols As IList(Of ResultColumn), Rows As New List(Of Object())
        Sub New(inner As IResultSink, Optional collect As Boolean = False)
            Me.Inner = inner : Me.Collect = collect
        End Sub
        Public Sub Columns(c As IList(Of ResultColumn)) Implements IResultSink.Columns
            If Collect Then
                If Cols IsNot Nothing AndAlso Cols.Count <> c.Count Then Throw New SqlServerException(213, "Column name or number of supplied values does not match table definition.", 16, 1)
                Cols = c
            Else
                Inner.Columns(c)
            End If
        End Sub
        Public Sub Row(values() As Object) Implements IResultSink.Row
            If Collect Then Rows.Add(values) Else Inner.Row(values)
        End Sub
        Public Sub StatementDone(c As Long, h As Boolean, isError As Boolean) Implements IResultSink.StatementDone
            If isError Then Inner.StatementDone(c, h, isError) Else If Not Collect Then Count = c : HasCount = h
        End Sub
        Public Sub Message(ex As SqlServerException, isError As Boolean) Implements IResultSink.Message
            Inner.Message(ex, isError)
        End Sub
        Public Sub TransactionChanged(kind As Integer, descriptor As Long) Implements IResultSink.TransactionChanged
            Inner.TransactionChanged(kind, descriptor)
        End Sub
        Public Sub DatabaseChanged(newName As String, oldName As String) Implements IResultSink.DatabaseChanged
            Inner.DatabaseChanged(newName, oldName)
        End Sub
    End Class

    Public Module RoutinesPart
        Public Sub RegisterStandIn()
            Executor.BeforeStatement.Add(Function(x, st) x.RunRoutineStatement(st))
            Executor.MoreStatement.Add(Function(x, st) x.RunCursorStatement(st))
            Translator.MoreTables.Add(AddressOf Executor.TableVariableSource)
            Translator.TempTable = Function(tr, n)
                                       Dim t As TableDef = Nothing
                                       SessionState.Of(tr.S).Temps.TryGetValue(n, t)
                                       Return t
                                   End Function
            Translator.MoreGlobal.Add(Function(tr, n) If(n.Equals("@@FETCH_STATUS", StringComparison.OrdinalIgnoreCase), Translator.Constant(SessionState.Of(tr.S).FetchStatus, SqlType.Int), Nothing))
            Executor.RegisterFunctions()
        End Sub
    End Module

    Partial Public Class Executor
        ''' <summary>Handlers that see every statement first (table variables, triggers, databases); True when one ran it.</summary>
        Public Shared ReadOnly BeforeStatement As New List(Of Func(Of Executor, TSqlStatement, Boolean))

        Private Function CreateTemp(def As TableDef) As TableDef
            S.Exec(Catalog.SqliteCreate(def, New List(Of KeyDef)).Replace("CREATE TABLE ", "CREATE TABLE IF NOT EXISTS "))   ' a rollback may have taken it
            SessionState.Of(S).Temps(def.Name) = def
            Return def
        End Function
        Private Sub DropTemp(name As String)
            S.Exec($"DROP TABLE IF EXISTS temp.{Catalog.Q(name)}")
            SessionState.Of(S).Temps.Remove(name)
        End Sub

        Private Function NewName(prefix As String) As String
            Dim ss = SessionState.Of(S)
            ss.NextId += 1
            Return prefix & "~" & ss.NextId
        End Function

        ' ---------------------------------------------------------------- table variables, INSERT ... EXEC, DML
        Friend Function RunRoutineStatement(st As TSqlStatement) As Boolean
            If TypeOf st Is DeclareTableVariableStatement Then DeclareTable(CType(st, DeclareTableVariableStatement).Body) : Return True
            If FunctionType IsNot Nothing AndAlso TypeOf st Is ReturnStatement Then Throw New FunctionReturn With {.Result = Eval(CType(st, ReturnStatement).Expression, FunctionType)}
            Dim spec As DataModificationSpecification = Nothing
            Select Case True
                Case TypeOf st Is InsertStatement : spec = CType(st, InsertStatement).InsertSpecification
                Case TypeOf st Is UpdateStatement : spec = CType(st, UpdateStatement).UpdateSpecification
                Case TypeOf st Is DeleteStatement : spec = CType(st, DeleteStatement).DeleteSpecification
                Case Else : Return False
            End Select
            Dim ins = TryCast(spec, InsertSpecification)
            Dim tv = TryCast(spec.Target, VariableTableReference)
            Dim exec = If(ins Is Nothing, Nothing, TryCast(ins.InsertSource, ExecuteInsertSource))
            If tv Is Nothing AndAlso exec Is Nothing Then
                If Not HasTriggers(spec) Then Return False
                RunDmlWithTriggers(spec)
                Return True
            End If
            SyncLock spec    ' the statement is changed while it runs (cached trigger and function bodies are shared)
                Dim temp As String = Nothing
                Try
                    If tv IsNot Nothing Then
                        Dim n As New SchemaObjectName
                        n.Identifiers.Add(New Identifier With {.Value = TableVariable(Tr, tv.Variable.Name).Name})
                        spec.Target = New NamedTableReference With {.SchemaObject = n, .Alias = tv.Alias}
                    End If
                    If exec IsNot Nothing Then
                        temp = ExecInto(exec.Execute)
                        ins.InsertSource = CType(CType(Parse($"INSERT INTO x SELECT * FROM [{temp}]").Batches(0).Statements(0), InsertStatement).InsertSpecification.InsertSource, SelectInsertSource)
                    End If
                    RunDmlWithTriggers(spec)
                Finally
                    If tv IsNot Nothing Then spec.Target = tv
                    If exec IsNot Nothing Then ins.InsertSource = exec
                    If temp IsNot Nothing Then DropTemp(temp)
                End Try
            End SyncLock
            Return True
        End Function

        Private Sub DeclareTable(b As DeclareTableVariableBody)
            Dim v = Frame.Declare_(b.VariableName.Value, New SqlType("table"))
            Dim ss = SessionState.Of(S)
            ' The temp table behind a table variable is dropped only here, at a later DECLARE ...
            ' TABLE once its frame has been collected. So in this stub it outlives its batch,
            ' while in SQL Server a table variable is gone when the batch ends.
            For Each dead In ss.TableVars.Where(Function(x) Not x.Frame.TryGetTarget(Nothing)).ToList
                DropTemp(dead.Name)
                ss.TableVars.Remove(dead)
            Next
            Dim def As New TableDef With {.Schema = "temp", .Name = NewName("#" & b.VariableName.Value)}
            ' Only each column's name, type and default are copied. PRIMARY KEY, UNIQUE, CHECK,
            ' NOT NULL and IDENTITY of a table variable's columns are left out of the definition,
            ' so this stub does not enforce them as SQL Server does.
            For Each cd In b.Definition.ColumnDefinitions
                Dim c As New ColumnDef With {.Name = cd.ColumnIdentifier.Value, .Type = SqlType.FromRef(cd.DataType)}
                If cd.DefaultConstraint IsNot Nothing Then c.DefaultSql = Translator.TextOf(cd.DefaultConstraint.Expression)
                def.Columns.Add(c)
            Next
            CreateTemp(def)
            v.Value = def.Name
            ss.TableVars.Add((New WeakReference(Of Frame)(Frame), def.Name))
        End Sub

        Private Shared Function TableVariable(tr As Translator, name As String) As TableDef
            Dim v = tr.Vars?.Find(name)
            If v Is Nothing OrElse v.Type Is Nothing OrElse v.Type.Name <> "table" Then Throw New SqlServerException(1087, $"Must declare the table variable ""{name}"".", 15, 2, True)
            Return SessionState.Of(tr.S).Temps(CStr(v.Value))
        End Function

        Friend Shared Function TableVariableSource(tr As Translator, r As TableReference, sc As Scope) As String
            Dim v = TryCast(r, VariableTableReference)
            If v Is Nothing Then Return Nothing
            Dim t = TableVariable(tr, v.Variable.Name)
            Dim src As New Source With {.Alias = If(v.Alias?.Value, v.Variable.Name), .Table = t}
            src.Columns.AddRange(t.Columns)
            sc.Sources.Add(src)
            Return t.SqlName & " AS " & Catalog.Q(src.Alias)
        End Function

        ''' <summary>INSERT ... EXEC: runs the EXEC and keeps the rows of its result sets in a temp table; returns its name.</summary>
        Private Function ExecInto(spec As ExecuteSpecification) As String
            Dim sink As New DeferSink(Me.Sink, True)
            Dim x As New Executor(S, sink) With {.Frame = Frame}
            x.RunExec(spec)
            Dim def As New TableDef With {.Schema = "temp", .Name = NewName("#exec")}
            Dim cols = If(sink.Cols, New List(Of ResultColumn) From {New ResultColumn With {.Name = "c", .Type = SqlType.Int}})
            For i = 0 To cols.Count - 1
                def.Columns.Add(New ColumnDef With {.Name = "c" & i, .Type = cols(i).Type})
            Next
            CreateTemp(def)
            If sink.Rows.Count > 0 Then
                Using cmd = S.Command($"INSERT INTO {def.SqlName} VALUES ({String.Join(", ", cols.Select(Function(c, i) "@p" & i))})")
                    For i = 0 To cols.Count - 1
                        cmd.Parameters.Add(New SqliteParameter("@p" & i, DBNull.Value))
                    Next
                    For Each r In sink.Rows
                        For i = 0 To cols.Count - 1
                            cmd.Parameters(i).Value = cols(i).Type.ToStorage(r(i))
                        Next
                        cmd.ExecuteNonQuery()
                    Next
                End Using
            End If
            Return def.Name
        End Function

        ' ---------------------------------------------------------------- cursors
        Friend Function RunCursorStatement(st As TSqlStatement) As Boolean
            Dim ss = SessionState.Of(S)
            Dim find = Function(id As CursorId)
                           Dim c As Cursor = Nothing
                           If Not ss.Cursors.TryGetValue(id.Name.Value, c) Then Throw New SqlServerException(16916, $"A cursor with the name '{id.Name.Value}' does not exist.", 16, 1)
                           Return c
                       End Function
            Select Case True
                Case TypeOf st Is DeclareCursorStatement
                    Dim d = CType(st, DeclareCursorStatement)
                    If ss.Cursors.ContainsKey(d.Name.Value) Then Throw New SqlServerException(16915, $"A cursor with the name '{d.Name.Value}' already exists.", 16, 1)
                    ' Every cursor goes into the one per-session table, whatever its declaration
                    ' says. LOCAL/GLOBAL scope and the SCROLL, STATIC, KEYSET, DYNAMIC and
                    ' FORWARD_ONLY options are ignored.
                    ss.Cursors(d.Name.Value) = New Cursor With {.Query = d.CursorDefinition.Select}
                Case TypeOf st Is OpenCursorStatement
                    Dim c = find(CType(st, OpenCursorStatement).Cursor)
                    If c.Rows IsNot Nothing Then Throw New SqlServerException(16905, "The cursor is already open.", 16, 1)
                    Dim t = Tr(), cols As List(Of ResultColumn) = Nothing
                    ' OPEN reads all rows at once, so every cursor acts as a static snapshot. It
                    ' never sees later changes to its tables, as SQL Server's dynamic and keyset
                    ' cursors would.
                    c.Rows = Fetch(t, t.Query(c.Query.QueryExpression, Nothing, True), cols) : c.Pos = -1
                    S.RowCount = c.Rows.Count
                Case TypeOf st Is FetchCursorStatement
                    Dim f = CType(st, FetchCursorStatement), c = find(f.Cursor)
                    If c.Rows Is Nothing Then Throw New SqlServerException(16917, "Cursor is not open.", 16, 1)
                    ' FETCH ABSOLUTE and RELATIVE fall into the last case and act as NEXT,
                    ' ignoring their offset. PRIOR, FIRST and LAST work on any cursor here,
                    ' whereas SQL Server honours the offsets and allows only NEXT on a
                    ' forward-only cursor.
                    Select Case If(f.FetchType?.Orientation, FetchOrientation.Next)
                        Case FetchOrientation.First : c.Pos = 0
                        Case FetchOrientation.Last : c.Pos = c.Rows.Count - 1
                        Case FetchOrientation.Prior : c.Pos = Math.Max(-1, c.Pos - 1)
                        Case Else : c.Pos = Math.Min(c.Rows.Count, c.Pos + 1)
                    End Select
                    ss.FetchStatus = If(c.Pos >= 0 AndAlso c.Pos < c.Rows.Count, 0, -1)
                    If ss.FetchStatus = 0 Then
                        Dim row = c.Rows(c.Pos)
                        If f.IntoVariables.Count <> row.Length Then Throw New SqlServerException(16924, "Cursorfetch: The number of variables declared in the INTO list must match that of selected columns.", 16, 1)
                        For i = 0 To row.Length - 1
                            Dim v = Frame.Find(f.IntoVariables(i).Name)
                            If v Is Nothing Then Throw New SqlServerException(137, $"Must declare the scalar variable ""{f.IntoVariables(i).Name}"".", 15, 2, True)
                            v.Value = Conversions.Convert(row(i), v.Type)
                        Next
                    End If
                Case TypeOf st Is CloseCursorStatement
                    Dim c = find(CType(st, CloseCursorStatement).Cursor)
                    If c.Rows Is Nothing Then Throw New SqlServerException(16917, "Cursor is not open.", 16, 1)
                    c.Rows = Nothing
                Case TypeOf st Is DeallocateCursorStatement
                    Dim id = CType(st, DeallocateCursorStatement).Cursor
                    find(id) : ss.Cursors.Remove(id.Name.Value)
                Case Else
                    Return False
            End Select
            Return True
        End Function
    End Class
End Namespace
