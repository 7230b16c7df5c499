' Part of the SQL Server stand-in: table DDL beyond CREATE/DROP TABLE — ALTER TABLE (ADD/DROP/ALTER COLUMN, constraints,
' CHECK/NOCHECK, SET), computed columns, foreign keys (SQLite's own, so they are enforced), CREATE/DROP INDEX and
' TRUNCATE TABLE — failing with SQL Server's errors where SQL Server refuses. Changes SQLite cannot make in place
' build the table again (Rebuild). Constraint names live in __tsql_objects: PK/UQ (definition: columns), D (default;
' definition: column), F (foreign key; definition: FkDef.Encode); computed columns' T-SQL in __tsql_computed.
Namespace Engine
    Public Class FkDef
        Public Name As String, Table As String, Cols As New List(Of String), RefTable As String, RefCols As New List(Of String)
        Public OnUpdate As String = "NO ACTION", OnDelete As String = "NO ACTION", Enabled As Boolean = True
        Public Function Encode() As String
            Return String.Join("|", {String.Join(",", Cols), RefTable, String.Join(",", RefCols), OnUpdate, OnDelete, If(Enabled, "1", "0")})
        End Function
        Public Shared Function Decode(name As String, table As String, d As String) As FkDef
            Dim p = d.Split("|"c)
            Return New FkDef With {.Name = name, .Table = table, .Cols = p(0).Split(","c).ToList, .RefTable = p(1), .RefCols = p(2).Split(","c).ToList, .OnUpdate = p(3), .OnDelete = p(4), .Enabled = p(5) = "1"}
        End Function
        Public Function Clause() As String
            Return $"CONSTRAINT {Catalog.Q(Name)} FOREIGN KEY ({String.Join(", ", Cols.Select(AddressOf Catalog.Q))}) REFERENCES {Catalog.Q(RefTable)} ({String.Join(", ", RefCols.Select(AddressOf Catalog.Q))}) ON UPDATE {OnUpdate} ON DELETE {OnDelete}"
        End Function
        Public ReadOnly Property Cascades As Boolean
            Get
                Return OnUpdate <> "NO ACTION" OrElse OnDelete <> "NO ACTION"
            End Get
        End Property
    End Class

    Public Class Ddl
        Private ReadOnly X As Executor, S As Session

        Sub New(x As Executor)
            Me.X = x : S = x.S
        End Sub

        Public Shared Sub RegisterStandIn()
            Executor.MoreStatement.Add(Function(x, st) New Ddl(x).Run(st))
            Executor.AfterCreateTable = Sub(x, st, t) Call New Ddl(x).AfterCreate(st, t)
            Executor.ForeignKeyConflict = AddressOf Conflict
            AddHandler Builtins.Registering, Sub(c)
                                                 Using cmd = c.CreateCommand
                                                     cmd.CommandText = "PRAGMA foreign_keys = ON; PRAGMA legacy_alter_table = ON;"
                                                     cmd.ExecuteNonQuery()
                                                 End Using
                                             End Sub
        End Sub

        Private Function Run(st As TSqlStatement) As Boolean
            Select Case True
                Case TypeOf st Is AlterTableAddTableElementStatement : AddElements(CType(st, AlterTableAddTableElementStatement))
                Case TypeOf st Is AlterTableDropTableElementStatement : DropElements(CType(st, AlterTableDropTableElementStatement))
                Case TypeOf st Is AlterTableAlterColumnStatement : AlterColumn(CType(st, AlterTableAlterColumnStatement))
                Case TypeOf st Is AlterTableConstraintModificationStatement : CheckConstraints(CType(st, AlterTableConstraintModificationStatement))
                ' Besides LOCK_ESCALATION, every other ALTER TABLE SET option, such as
                ' SYSTEM_VERSIONING or DATA_DELETION, is also accepted here with only the table
                ' lookup and no effect, whereas SQL Server applies those options to the table.
                Case TypeOf st Is AlterTableSetStatement : Table(CType(st, AlterTableSetStatement).SchemaObjectName)   ' LOCK_ESCALATION: nothing to do
                Case TypeOf st Is CreateIndexStatement : CreateIndex(CType(st, CreateIndexStatement))
                Case TypeOf st Is DropIndexStatement : DropIndex(CType(st, DropIndexStatement))
                Case TypeOf st Is TruncateTableStatement : Truncate(CType(st, TruncateTableStatement))
                Case Else : Return False
            End Select
            X.Sink.StatementDone(0, False, False)
            Return True
        End Function

        ' ---------------------------------------------------------------- helpers
        Private Shared Function Q(n As String) As String
            Return Catalog.Q(n)
        End Function
        Private Shared Function Pre(t As TableDef) As String
            Return If(t.Schema = "", "", Q(t.Schema) & ".")
        End Function
        Private Shared Function Err(n As Integer, msg As String, Optional cls As Byte = 16, Optional state As Byte = 1) As SqlServerException
            Return New SqlServerException(n, msg, cls, state)
        End Function
        Private Shared Function CouldNot(n As Integer, inner As String) As SqlServerException
            Return Err(n, inner & vbCrLf & "Could not create constraint or index. See previous errors.")
        End Function

        ''' <summary>The table an ALTER TABLE names (a view or a missing table is SQL Server's error 4902).</summary>
        Private Function Table(n As SchemaObjectName) As TableDef
            Dim t As TableDef = Nothing
            Try
                t = X.Tr.ResolveTable(n)
            Catch ex As SqlServerException When ex.Number = 208
            End Try
            If t Is Nothing OrElse IsView(t) Then Throw Err(4902, $"Cannot find the object ""{n.BaseIdentifier.Value}"" because it does not exist or you do not have permissions.")
            Return t
        End Function
        Private Function IsView(t As TableDef) As Boolean
            Return CStr(S.Scalar($"SELECT type FROM {Pre(t)}sqlite_master WHERE name = @n COLLATE NOCASE AND type IN ('table','view')", "@n", t.Name)) = "view"
        End Function
        Private Function ColOf(t As TableDef, name As String, errNo As Integer, msg As String) As ColumnDef
            Dim c = t.Find(name.Trim)
            If c Is Nothing Then Throw Err(errNo, msg)
            Return c
        End Function

        Private Function Rows(sql As String, ParamArray args As Object()) As List(Of Object())
            Dim r As New List(Of Object())
            Using rd = S.Query(sql, args)
                While rd.Read
                    Dim v(rd.FieldCount - 1) As Object
                    rd.GetValues(v) : r.Add(v)
                End While
            End Using
            Return r
        End Function

        ''' <summary>The constraints (__tsql_objects rows) of a table: type -> (name, definition).</summary>
        Private Function Objects(t As TableDef, type As String) As List(Of (Name As String, Def As String))
            Return Rows($"SELECT name, definition FROM {Pre(t)}__tsql_objects WHERE parent = @t AND type = @k", "@t", t.Name, "@k", type).Select(Function(r) (CStr(r(0)), If(TypeOf r(1) Is DBNull, "", CStr(r(1))))).ToList
        End Function
        Private Function ObjectType(t As TableDef, name As String) As String
            Return TryCast(S.Scalar($"SELECT type FROM {Pre(t)}__tsql_objects WHERE name = @n", "@n", name), String)
        End Function
        Private Sub AddObject(t As TableDef, name As String, type As String, def As String)
            S.Exec($"INSERT INTO {Pre(t)}__tsql_objects(name, type, parent, definition, created) VALUES (@n, @k, @t, @d, datetime('now'))", "@n", name, "@k", type, "@t", t.Name, "@d", def)
        End Sub
        Private Sub DropObject(t As TableDef, name As String)
            S.Exec($"DELETE FROM {Pre(t)}__tsql_objects WHERE name = @n AND parent = @t", "@n", name, "@t", t.Name)
        End Sub
        Private Sub NewName(t As TableDef, name As String)
            If Catalog.ObjectExists(S, t.Schema, name) Then Throw CouldNot(2714, $"There is already an object named '{name}' in the database.")
        End Sub

        Private Shared Function Hex(ParamArray parts As String()) As String
            Dim h = 2166136261UI
            For Each ch In String.Join("|", parts).ToLowerInvariant
                h = CUInt((CULng(h Xor AscW(ch)) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return h.ToString("X8")
        End Function
        Private Shared Function Cut(s As String, n As Integer) As String
            Return If(s.Length > n, s.Substring(0, n), s)
        End Function
        ''' <summary>The name SQL Server gives a default constraint made without one.</summary>
        Private Function DefaultName(t As TableDef, c As ColumnDef) As String
            Dim named = Objects(t, "D").FirstOrDefault(Function(o) String.Equals(o.Def, c.Name, StringComparison.OrdinalIgnoreCase))
            ' Generated names keep SQL Server's DF__table__column__suffix shape and its cut
            ' lengths, but the suffix here is a hash of the table and column names, whereas SQL
            ' Server's suffix comes from the constraint's object id, so the hex digits differ.
            Return If(named.Name, $"DF__{Cut(t.Name, 9)}__{Cut(c.Name, 5)}__{Hex(t.Name, c.Name)}")
        End Function

        ''' <summary>Foreign keys of a table (child side), or those that reference it (parent side).</summary>
        Private Function ForeignKeys(t As TableDef) As List(Of FkDef)
            Return Objects(t, "F").Select(Function(o) FkDef.Decode(o.Name, t.Name, o.Def)).ToList
        End Function
        Private Function ReferencingFks(t As TableDef) As List(Of FkDef)
            Return Rows($"SELECT name, parent, definition FROM {Pre(t)}__tsql_objects WHERE type = 'F'").Select(Function(r) FkDef.Decode(CStr(r(0)), CStr(r(1)), CStr(r(2)))).
                Where(Function(f) String.Equals(f.RefTable, t.Name, StringComparison.OrdinalIgnoreCase)).ToList
        End Function

        ''' <summary>The SQLite indexes of a table: name, unique, origin (pk, u: in the table; c: CREATE INDEX), columns.</summary>
        Private Function Indexes(t As TableDef) As List(Of (Name As String, Unique As Boolean, Origin As String, Cols As List(Of String)))
            Dim sch = If(t.Schema = "", "main", t.Schema)
            Return Rows("SELECT name, ""unique"", origin FROM pragma_index_list(@t, @s)", "@t", t.Name, "@s", sch).Select(
                Function(r) (CStr(r(0)), CLng(r(1)) = 1, CStr(r(2)), Rows("SELECT name FROM pragma_index_info(@i, @s) ORDER BY seqno", "@i", r(0), "@s", sch).Select(Function(x) CStr(x(0))).ToList)).ToList
        End Function
        Private Shared Function SameCols(a As IEnumerable(Of String), b As IEnumerable(Of String)) As Boolean
            Return a.Count = b.Count AndAlso a.Zip(b).All(Function(p) String.Equals(p.First, p.Second, StringComparison.OrdinalIgnoreCase))
        End Function
        ''' <summary>The PRIMARY KEY and UNIQUE constraints kept in the SQLite table itself (from CREATE TABLE), with their T-SQL names.</summary>
        Private Function TableKeys(t As TableDef) As List(Of KeyDef)
            Dim objs = Objects(t, "PK").Select(Function(o) (o.Name, o.Def, True)).Concat(Objects(t, "UQ").Select(Function(o) (o.Name, o.Def, False))).ToList
            Return Indexes(t).Where(Function(i) i.Origin <> "c").Select(Function(i)
                                                                          Dim o = objs.FirstOrDefault(Function(x) x.Item3 = (i.Origin = "pk") AndAlso SameCols(x.Item2.Split(","c), i.Cols))
                                                                          Return New KeyDef With {.Name = o.Item1, .PrimaryKey = i.Origin = "pk", .Columns = i.Cols}
                                                                      End Function).ToList
        End Function
        ''' <summary>Each key or index of the table with its T-SQL name, whether it is a constraint, and its columns.</summary>
        Private Function AllKeys(t As TableDef) As List(Of (Name As String, Constraint As Boolean, Primary As Boolean, Cols As List(Of String), Sqlite As String))
            Dim r As New List(Of (String, Boolean, Boolean, List(Of String), String))
            Dim pref = t.Name & "."
            For Each k In TableKeys(t)
                r.Add((If(k.Name, $"{If(k.PrimaryKey, "PK", "UQ")}__{Cut(t.Name, 8)}__{Hex(t.Name, String.Join(",", k.Columns))}"), True, k.PrimaryKey, k.Columns, Nothing))
            Next
            For Each i In Indexes(t).Where(Function(x) x.Origin = "c" AndAlso x.Name.StartsWith(pref, StringComparison.OrdinalIgnoreCase))
                Dim nm = i.Name.Substring(pref.Length), k = ObjectType(t, nm)
                r.Add((nm, k = "PK" OrElse k = "UQ", k = "PK", i.Cols, i.Name))
            Next
            Return r
        End Function

        Private Sub EnsureComputedMeta(t As TableDef)
            S.Exec($"CREATE TABLE IF NOT EXISTS {Pre(t)}__tsql_computed(tbl TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, definition TEXT)")
        End Sub
        Private Function ComputedDefs(t As TableDef) As Dictionary(Of String, String)
            EnsureComputedMeta(t)
            Return Rows($"SELECT col, definition FROM {Pre(t)}__tsql_computed WHERE tbl = @t", "@t", t.Name).ToDictionary(Function(r) CStr(r(0)), Function(r) CStr(r(1)), StringComparer.OrdinalIgnoreCase)
        End Function
        ''' <summary>A computed column's expression as SQLite writes it in the table, and its type.</summary>
        Private Function ComputedSql(cols As IEnumerable(Of ColumnDef), tsql As String) As TExpr
            Dim tr = X.Tr, sc As New Scope(Nothing), src As New Source With {.Alias = "__self"}
            src.Columns.AddRange(cols.Where(Function(c) Not c.Computed))
            sc.Sources.Add(src)
            Dim e = tr.Expr(Translator.ParseExpr(tsql), sc)
            Return New TExpr(e.Sql.Replace(Q("__self") & ".", ""), If(e.Type, SqlType.VarChar(-1)))
        End Function

        Private Shared Function ColSql(c As ColumnDef, Optional computed As String = Nothing) As String
            Dim d = c.Type.SqliteDecl
            Dim s = Q(c.Name) & " " & If(d = "INTEGER", "INT", d) & If(c.Type.Family = TypeFamily.Str, " COLLATE CI", "")
            ' A computed column's PERSISTED keyword is never read, so every computed column
            ' becomes a SQLite VIRTUAL column worked out on each read, whereas SQL Server stores
            ' the values of a PERSISTED column.
            If computed IsNot Nothing Then Return s & " GENERATED ALWAYS AS (" & computed & ") VIRTUAL"
            Return s & If(c.Nullable OrElse c.Identity, "", " NOT NULL")
        End Function

        Private Sub WriteColumns(t As TableDef, cols As List(Of ColumnDef))
            Dim p = Pre(t)
            S.Exec($"DELETE FROM {p}__tsql_columns WHERE tbl = @t", "@t", t.Name)
            For i = 0 To cols.Count - 1
                S.Exec($"INSERT INTO {p}__tsql_columns VALUES (@t, @c, @o, @y, @n, @d)", "@t", t.Name, "@c", cols(i).Name, "@o", i, "@y", cols(i).Type.ToString, "@n", If(cols(i).Nullable, 1, 0), "@d", cols(i).DefaultSql)
            Next
        End Sub

        ''' <summary>Builds the SQLite table of t again: columns cols, each stored one filled by the SQLite expression in values
        ''' (over the old row); its keys (less dropKeys), enabled foreign keys, indexes and triggers are kept.</summary>
        Private Sub Rebuild(t As TableDef, cols As List(Of ColumnDef), values As Dictionary(Of ColumnDef, String), Optional dropKeys As IEnumerable(Of String) = Nothing, Optional fkList As List(Of FkDef) = Nothing)
            Dim p = Pre(t), tmp = Q("__rebuild_" & t.Name)
            Dim keys = TableKeys(t).Where(Function(k) dropKeys Is Nothing OrElse Not dropKeys.Contains(k.Name, StringComparer.OrdinalIgnoreCase)).ToList
            Dim comp = ComputedDefs(t)
            Dim defs = cols.Select(Function(c) ColSql(c, If(c.Computed AndAlso comp.ContainsKey(c.Name), ComputedSql(cols, comp(c.Name)).Sql, Nothing))).ToList
            defs.AddRange(keys.Select(Function(k) If(k.Name Is Nothing, "", "CONSTRAINT " & Q(k.Name) & " ") & If(k.PrimaryKey, "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", k.Columns.Select(AddressOf Q)) & ")"))
            defs.AddRange(If(fkList, ForeignKeys(t)).Where(Function(f) f.Enabled).Select(Function(f) f.Clause))
            Dim stored = cols.Where(Function(c) Not c.Computed).ToList
            Dim extras = Rows($"SELECT sql FROM {p}sqlite_master WHERE tbl_name = @t COLLATE NOCASE AND type IN ('index','trigger') AND sql IS NOT NULL", "@t", t.Name).Select(Function(r) CStr(r(0))).ToList
            Dim sql = $"CREATE TABLE {p}{tmp} ({String.Join(", ", defs)}); " &
                      $"INSERT INTO {p}{tmp} ({String.Join(", ", stored.Select(Function(c) Q(c.Name)))}) SELECT {String.Join(", ", stored.Select(Function(c) If(values.ContainsKey(c), values(c), "NULL")))} FROM {t.SqlName}; " &
                      $"DROP TABLE {t.SqlName}; ALTER TABLE {p}{tmp} RENAME TO {Q(t.Name)}; " & String.Join("; ", extras)
            Dim own = S.TranCount = 0
            If own Then S.Exec("PRAGMA foreign_keys = OFF; BEGIN IMMEDIATE")
            Try
                S.Exec(sql)
                WriteColumns(t, cols)
                If own Then S.Exec("COMMIT")
            Catch
                If own Then S.Exec("ROLLBACK")
                Throw
            Finally
                If own Then S.Exec("PRAGMA foreign_keys = ON")
                Threading.Interlocked.Increment(Catalog.Version)
            End Try
        End Sub
        ''' <summary>Rebuild keeping every column as it is.</summary>
        Private Sub Rebuild(t As TableDef, Optional dropKeys As IEnumerable(Of String) = Nothing, Optional fkList As List(Of FkDef) = Nothing)
            Rebuild(t, t.Columns, t.Columns.ToDictionary(Function(c) c, Function(c) Q(c.Name)), dropKeys, fkList)
        End Sub
        Private Function Reload(t As TableDef) As TableDef
            Threading.Interlocked.Increment(Catalog.Version)
            Return Catalog.GetTable(S, t.Schema, t.Name)
        End Function

        ''' <summary>A statement SQLite refused for a foreign key: run again with the check deferred, SQLite's foreign_key_check
        ''' tells which key, and it is all undone. The error is SQL Server's 547 with the key's name.</summary>
        Private Shared Function Conflict(x As Executor, tr As Translator, q As Translated) As SqlServerException
            Dim s = x.S, kind = q.Sql.TrimStart.Split(" "c)(0).ToUpperInvariant
            Dim t = q.Target
            Dim fallback As New SqlServerException(547, $"The {kind} statement conflicted with a FOREIGN KEY constraint." & vbCrLf & "The statement has been terminated.", 16, 0)
            If t Is Nothing Then Return fallback
            Dim d As New Ddl(x)
            Dim found As (Child As String, Fk As FkDef) = Nothing
            s.Exec("SAVEPOINT __fkcheck; PRAGMA defer_foreign_keys = ON")
            Try
                Using c = x.Command(tr, q.Sql)
                    c.ExecuteNonQuery()
                End Using
                For Each child In {t.Name}.Concat(d.ReferencingFks(t).Select(Function(f) f.Table)).Distinct(StringComparer.OrdinalIgnoreCase)
                    Dim r = d.Rows($"SELECT parent, fkid FROM pragma_foreign_key_check(@t, @s) LIMIT 1", "@t", child, "@s", If(t.Schema = "", "main", t.Schema))
                    If r.Count = 0 Then Continue For
                    Dim cols = d.Rows("SELECT ""from"" FROM pragma_foreign_key_list(@t, @s) WHERE id = @i ORDER BY seq", "@t", child, "@s", If(t.Schema = "", "main", t.Schema), "@i", r(0)(1)).Select(Function(v) CStr(v(0))).ToList
                    Dim ct = Catalog.GetTable(s, t.Schema, child)
                    Dim fk = d.ForeignKeys(ct).FirstOrDefault(Function(f) SameCols(f.Cols, cols))
                    If fk IsNot Nothing Then found = (child, fk) : Exit For
                Next
            Catch ex As Exception
            Finally
                s.Exec("ROLLBACK TO __fkcheck; RELEASE __fkcheck; PRAGMA defer_foreign_keys = OFF")
            End Try
            If found.Fk Is Nothing Then Return fallback
            Dim onChild = String.Equals(found.Child, t.Name, StringComparison.OrdinalIgnoreCase) AndAlso kind <> "DELETE"
            Return New SqlServerException(547, If(onChild,
                $"The {kind} statement conflicted with the FOREIGN KEY constraint ""{found.Fk.Name}"". The conflict occurred in database ""{s.Database}"", table ""dbo.{found.Fk.RefTable}"", column '{found.Fk.RefCols(0)}'.",
                $"The {kind} statement conflicted with the REFERENCE constraint ""{found.Fk.Name}"". The conflict occurred in database ""{s.Database}"", table ""dbo.{found.Fk.Table}"", column '{found.Fk.Cols(0)}'.") & vbCrLf & "The statement has been terminated.", 16, 0)
        End Function

        ' ---------------------------------------------------------------- CREATE TABLE: what Executor.CreateTable leaves
        Public Sub AfterCreate(st As CreateTableStatement, t As TableDef)
            Dim defs = st.Definition.ColumnDefinitions
            For i = 0 To defs.Count - 1
                Dim cd = defs(i)
                If cd.ComputedColumnExpression IsNot Nothing Then t = AddComputed(t, cd.ColumnIdentifier.Value, Translator.TextOf(cd.ComputedColumnExpression), i)
                Dim dc = If(cd.DefaultConstraint, cd.Constraints.OfType(Of DefaultConstraintDefinition).FirstOrDefault)
                If dc?.ConstraintIdentifier IsNot Nothing Then NewName(t, dc.ConstraintIdentifier.Value) : AddObject(t, dc.ConstraintIdentifier.Value, "D", cd.ColumnIdentifier.Value)
                For Each fk In cd.Constraints.OfType(Of ForeignKeyConstraintDefinition)
                    t = AddConstraint(t, fk, False, cd.ColumnIdentifier.Value)
                Next
            Next
            For Each k In st.Definition.TableConstraints.Where(Function(x) Not TypeOf x Is UniqueConstraintDefinition)
                t = AddConstraint(t, k, False)
            Next
        End Sub

        Private Function AddComputed(t As TableDef, name As String, tsql As String, Optional position As Integer = -1) As TableDef
            If t.Find(name) IsNot Nothing Then Throw Err(2705, $"Column names in each table must be unique. Column name '{name}' in table '{t.Name}' is specified more than once.")
            Dim e = ComputedSql(t.Columns, tsql)
            Dim c As New ColumnDef With {.Name = name, .Type = e.Type, .Computed = True}
            Dim p = Pre(t)
            EnsureComputedMeta(t)
            S.Exec($"ALTER TABLE {t.SqlName} ADD COLUMN {ColSql(c, e.Sql)}; DELETE FROM {p}__tsql_computed WHERE tbl = @t AND col = @c; INSERT INTO {p}__tsql_computed VALUES (@t, @c, @d)", "@t", t.Name, "@c", name, "@d", tsql)
            Dim cols = t.Columns.ToList
            cols.Insert(If(position < 0 OrElse position > cols.Count, cols.Count, position), c)
            WriteColumns(t, cols)
            Return Reload(t)
        End Function

        ' ---------------------------------------------------------------- ALTER TABLE ADD
        Private Sub AddElements(st As AlterTableAddTableElementStatement)
            Dim t = Table(st.SchemaObjectName)
            For Each cd In st.Definition.ColumnDefinitions
                t = AddColumn(t, cd)
            Next
            For Each k In st.Definition.TableConstraints
                t = AddConstraint(t, k, st.ExistingRowsCheckEnforcement <> ConstraintEnforcement.NoCheck)
            Next
            If st.Definition.Indexes.Count > 0 Then Throw SqlServerException.Unsupported("ALTER TABLE ADD INDEX")
        End Sub

        Private Function AddColumn(t As TableDef, cd As ColumnDefinition) As TableDef
            Dim name = cd.ColumnIdentifier.Value
            If cd.ComputedColumnExpression IsNot Nothing Then Return AddComputed(t, name, Translator.TextOf(cd.ComputedColumnExpression))
            If t.Find(name) IsNot Nothing Then Throw Err(2705, $"Column names in each table must be unique. Column name '{name}' in table '{t.Name}' is specified more than once.")
            Dim c As New ColumnDef With {.Name = name, .Type = SqlType.FromRef(cd.DataType)}
            Dim dc = If(cd.DefaultConstraint, cd.Constraints.OfType(Of DefaultConstraintDefinition).FirstOrDefault)
            If dc IsNot Nothing Then c.DefaultSql = Translator.TextOf(dc.Expression)
            Dim keys = cd.Constraints.OfType(Of UniqueConstraintDefinition).ToList
            For Each n In cd.Constraints.OfType(Of NullableConstraintDefinition)
                c.Nullable = n.Nullable
            Next
            If keys.Any(Function(k) k.IsPrimaryKey) Then c.Nullable = False
            If cd.IdentityOptions IsNot Nothing Then c.Identity = True : c.Nullable = False
            If dc?.ConstraintIdentifier IsNot Nothing Then NewName(t, dc.ConstraintIdentifier.Value)
            Dim empty = S.Scalar($"SELECT count(*) FROM (SELECT 1 FROM {t.SqlName} LIMIT 1)") = 0
            If c.Identity AndAlso t.IdentityColumn IsNot Nothing Then Throw Err(2744, $"Multiple identity columns specified for table '{t.Name}'. Only one identity column per table is allowed.")
            If Not c.Nullable AndAlso Not c.Identity AndAlso c.DefaultSql Is Nothing AndAlso Not empty Then
                Throw Err(4901, $"ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified, or the column being added is an identity or timestamp column, or alternatively if none of the previous conditions are satisfied the table must be empty to allow addition of this column. Column '{name}' cannot be added to non-empty table '{t.Name}' because it does not satisfy these conditions.")
            End If
            If c.Nullable AndAlso Not c.Identity AndAlso (c.DefaultSql Is Nothing OrElse Not dc.WithValues) Then
                S.Exec($"ALTER TABLE {t.SqlName} ADD COLUMN {ColSql(c)}")
                WriteColumns(t, t.Columns.Concat({c}).ToList)
            Else
                Dim cols = t.Columns.Concat({c}).ToList
                Dim vals = t.Columns.ToDictionary(Function(x) x, Function(x) Q(x.Name))
                If c.Identity Then
                    Dim seed = If(cd.IdentityOptions.IdentitySeed Is Nothing, 1L, CLng(X.Eval(cd.IdentityOptions.IdentitySeed, SqlType.BigInt)))
                    Dim incr = If(cd.IdentityOptions.IdentityIncrement Is Nothing, 1L, CLng(X.Eval(cd.IdentityOptions.IdentityIncrement, SqlType.BigInt)))
                    vals(c) = $"{seed} + (row_number() OVER (ORDER BY rowid) - 1) * {incr}"
                    S.Exec($"INSERT OR REPLACE INTO {Pre(t)}__tsql_identity VALUES (@t, @c, {seed}, {incr}, (SELECT CASE WHEN count(*) = 0 THEN NULL ELSE {seed} + (count(*) - 1) * {incr} END FROM {t.SqlName}))", "@t", t.Name, "@c", name)
                    S.Exec(Catalog.IdentityTriggers(New TableDef With {.Schema = t.Schema, .Name = t.Name, .Columns = {c}.ToList}))
                ElseIf c.DefaultSql IsNot Nothing Then
                    vals(c) = X.Tr.Coerce(X.Tr.Expr(Translator.ParseExpr(c.DefaultSql), New Scope(Nothing)), c.Type, True).Sql
                End If
                Rebuild(t, cols, vals)
            End If
            If dc?.ConstraintIdentifier IsNot Nothing Then AddObject(t, dc.ConstraintIdentifier.Value, "D", name)
            t = Reload(t)
            For Each k In keys
                t = AddConstraint(t, k, True, name)
            Next
            For Each fk In cd.Constraints.OfType(Of ForeignKeyConstraintDefinition)
                t = AddConstraint(t, fk, True, name)
            Next
            Return t
        End Function

        ''' <summary>ADD CONSTRAINT (also the constraints of a column definition, whose column is col).</summary>
        Private Function AddConstraint(t As TableDef, k As ConstraintDefinition, check As Boolean, Optional col As String = Nothing) As TableDef
            Select Case True
                Case TypeOf k Is UniqueConstraintDefinition
                    Dim u = CType(k, UniqueConstraintDefinition)
                    Dim cols = If(col IsNot Nothing AndAlso u.Columns.Count = 0, {col}.ToList, u.Columns.Select(Function(c) c.Column.MultiPartIdentifier.Identifiers.Last.Value).ToList)
                    Dim defs = cols.Select(Function(c) ColOf(t, c, 1911, $"Column name '{c.Trim}' does not exist in the target table or view.")).ToList
                    Dim kind = If(u.IsPrimaryKey, "PK", "UQ")
                    Dim name = If(u.ConstraintIdentifier?.Value, $"{kind}__{Cut(t.Name, 8)}__{Hex(t.Name, String.Join(",", cols))}")
                    NewName(t, name)
                    If u.IsPrimaryKey AndAlso AllKeys(t).Any(Function(x) x.Primary) Then Throw CouldNot(1779, $"Table '{t.Name}' already has a primary key defined on it.")
                    If u.IsPrimaryKey Then
                        Dim n = defs.FirstOrDefault(Function(c) c.Nullable)
                        If n IsNot Nothing Then Throw CouldNot(8111, $"Cannot define PRIMARY KEY constraint on nullable column in table '{t.Name}'.")
                    End If
                    MakeIndex(t, name, True, defs.Select(Function(c) Q(c.Name)).ToList)
                    AddObject(t, name, kind, String.Join(",", defs.Select(Function(c) c.Name)))
                Case TypeOf k Is ForeignKeyConstraintDefinition
                    Dim f = CType(k, ForeignKeyConstraintDefinition)
                    Dim fk As New FkDef With {.Table = t.Name}
                    fk.Cols = If(col IsNot Nothing AndAlso f.Columns.Count = 0, {col}.ToList, f.Columns.Select(Function(c) c.Value.Trim).ToList)
                    Dim rt As TableDef = Nothing
                    Try
                        rt = X.Tr.ResolveTable(f.ReferenceTableName)
                    Catch ex As SqlServerException When ex.Number = 208
                    End Try
                    fk.Name = If(f.ConstraintIdentifier?.Value, $"FK__{Cut(t.Name, 8)}__{Cut(fk.Cols(0), 8)}__{Hex(t.Name, String.Join(",", fk.Cols))}")
                    NewName(t, fk.Name)
                    If rt Is Nothing OrElse IsView(rt) Then Throw CouldNot(1767, $"Foreign key '{fk.Name}' references invalid table '{Translator.TextOf(f.ReferenceTableName)}'.")
                    fk.RefTable = rt.Name
                    Dim childCols = fk.Cols.Select(Function(c) ColOf(t, c, 1769, $"Foreign key '{fk.Name}' references invalid column '{c}' in referencing table '{t.Name}'.")).ToList
                    Dim refNames = If(f.ReferencedTableColumns.Count > 0, f.ReferencedTableColumns.Select(Function(c) c.Value.Trim).ToList, AllKeys(rt).Where(Function(x) x.Primary).Select(Function(x) x.Cols).FirstOrDefault)
                    If refNames Is Nothing Then Throw CouldNot(1776, $"There are no primary or candidate keys in the referenced table '{rt.Name}' that match the referencing column list in the foreign key '{fk.Name}'.")
                    Dim parentCols = refNames.Select(Function(c) ColOf(rt, c, 1770, $"Foreign key '{fk.Name}' references invalid column '{c}' in referenced table '{rt.Name}'.")).ToList
                    If parentCols.Count <> childCols.Count Then Throw CouldNot(8139, $"The number of columns in the referencing column list for foreign key '{fk.Name}' does not match those of the primary key in the referenced table '{rt.Name}'.")
                    fk.Cols = childCols.Select(Function(c) c.Name).ToList : fk.RefCols = parentCols.Select(Function(c) c.Name).ToList
                    For i = 0 To childCols.Count - 1
                        If Not SameType(childCols(i).Type, parentCols(i).Type) Then Throw CouldNot(1778, $"Column '{rt.Name}.{parentCols(i).Name}' is not the same data type as referencing column '{t.Name}.{childCols(i).Name}' in foreign key '{fk.Name}'.")
                    Next
                    If Not Indexes(rt).Any(Function(i) i.Unique AndAlso i.Cols.Count = fk.RefCols.Count AndAlso fk.RefCols.All(Function(c) i.Cols.Contains(c, StringComparer.OrdinalIgnoreCase))) Then
                        Throw CouldNot(1776, $"There are no primary or candidate keys in the referenced table '{rt.Name}' that match the referencing column list in the foreign key '{fk.Name}'.")
                    End If
                    fk.OnUpdate = Action(f.UpdateAction) : fk.OnDelete = Action(f.DeleteAction)
                    If fk.Cascades AndAlso CascadePath(rt.Name, t.Name, t) Then
                        Throw CouldNot(1785, $"Introducing FOREIGN KEY constraint '{fk.Name}' on table '{t.Name}' may cause cycles or multiple cascade paths. Specify ON DELETE NO ACTION or ON UPDATE NO ACTION, or modify other FOREIGN KEY constraints.")
                    End If
                    If check Then CheckRows(t, fk, "ALTER TABLE")
                    Dim list = ForeignKeys(t) : list.Add(fk)
                    Rebuild(t, fkList:=list)
                    AddObject(t, fk.Name, "F", fk.Encode)
                Case TypeOf k Is DefaultConstraintDefinition
                    Dim d = CType(k, DefaultConstraintDefinition)
                    Dim cn = If(d.Column?.Value, col)
                    Dim c = ColOf(t, cn, 1752, $"Column '{cn}' in table '{t.Name}' is invalid for creating a default constraint.")
                    If d.ConstraintIdentifier IsNot Nothing Then NewName(t, d.ConstraintIdentifier.Value)
                    If c.DefaultSql IsNot Nothing Then Throw CouldNot(1781, $"Column already has a DEFAULT bound to it.")
                    S.Exec($"UPDATE {Pre(t)}__tsql_columns SET dflt = @d WHERE tbl = @t AND col = @c", "@d", Translator.TextOf(d.Expression), "@t", t.Name, "@c", c.Name)
                    If d.ConstraintIdentifier IsNot Nothing Then AddObject(t, d.ConstraintIdentifier.Value, "D", c.Name)
                Case Else
                    ' Any other kind of constraint, CHECK included, is refused here as
                    ' unsupported, whereas SQL Server accepts CHECK constraints in ALTER TABLE
                    ' ADD.
                    Throw SqlServerException.Unsupported(k.GetType.Name.Replace("Definition", ""))
            End Select
            Return Reload(t)
        End Function

        Private Shared Function Action(a As DeleteUpdateAction) As String
            Select Case a
                Case DeleteUpdateAction.Cascade : Return "CASCADE"
                Case DeleteUpdateAction.SetNull : Return "SET NULL"
                Case DeleteUpdateAction.SetDefault : Return "SET DEFAULT"
                Case Else : Return "NO ACTION"
            End Select
        End Function

        Private Shared Function SameType(a As SqlType, b As SqlType) As Boolean
            If a.Family = TypeFamily.Exact AndAlso b.Family = TypeFamily.Exact Then Return a.Name.EndsWith("money") = b.Name.EndsWith("money") AndAlso a.Precision = b.Precision AndAlso a.Scale = b.Scale
            If a.Family = TypeFamily.Str AndAlso b.Family = TypeFamily.Str Then Return a.IsUnicode = b.IsUnicode AndAlso (a.Name = "char" OrElse a.Name = "nchar") = (b.Name = "char" OrElse b.Name = "nchar")
            Return a.Name = b.Name
        End Function

        ''' <summary>True when cascading foreign keys already lead from table parent down to table child (SQL Server's error 1785).</summary>
        Private Function CascadePath(parent As String, child As String, t As TableDef) As Boolean
            If String.Equals(parent, child, StringComparison.OrdinalIgnoreCase) Then Return True
            Dim edges = Rows($"SELECT name, parent, definition FROM {Pre(t)}__tsql_objects WHERE type = 'F'").Select(Function(r) FkDef.Decode(CStr(r(0)), CStr(r(1)), CStr(r(2)))).Where(Function(f) f.Enabled AndAlso f.Cascades).ToList
            Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase), todo As New Queue(Of String)({parent})
            While todo.Count > 0
                Dim n = todo.Dequeue
                For Each e In edges.Where(Function(f) String.Equals(f.RefTable, n, StringComparison.OrdinalIgnoreCase))
                    If String.Equals(e.Table, child, StringComparison.OrdinalIgnoreCase) Then Return True
                    If seen.Add(e.Table) Then todo.Enqueue(e.Table)
                Next
            End While
            Return False
        End Function

        ''' <summary>WITH CHECK: every row of the child has its parent row (error 547 names the first conflict).</summary>
        Private Sub CheckRows(t As TableDef, fk As FkDef, stmt As String)
            Dim rt = Catalog.GetTable(S, t.Schema, fk.RefTable)
            Dim match = String.Join(" AND ", fk.Cols.Select(Function(c, i) $"p.{Q(fk.RefCols(i))} = c.{Q(c)}"))
            Dim notNull = String.Join(" AND ", fk.Cols.Select(Function(c) $"c.{Q(c)} IS NOT NULL"))
            If S.Scalar($"SELECT count(*) FROM (SELECT 1 FROM {t.SqlName} AS c WHERE {notNull} AND NOT EXISTS (SELECT 1 FROM {rt.SqlName} AS p WHERE {match}) LIMIT 1)") > 0 Then
                Throw Err(547, $"The {stmt} statement conflicted with the FOREIGN KEY constraint ""{fk.Name}"". The conflict occurred in database ""{S.Database}"", table ""dbo.{rt.Name}"", column '{fk.RefCols(0)}'.", 16, 0)
            End If
        End Sub

        ''' <summary>A UNIQUE constraint or a CREATE INDEX as a SQLite index named "table.name"; duplicates are error 1505.</summary>
        Private Sub MakeIndex(t As TableDef, name As String, unique As Boolean, cols As List(Of String))
            Try
                ' A SQLite unique index lets any number of rows hold NULL in its columns, whereas
                ' a SQL Server UNIQUE constraint or unique index counts NULLs as equal and allows
                ' only one such row, so repeated NULLs pass here where SQL Server raises a
                ' duplicate key error.
                S.Exec($"CREATE {If(unique, "UNIQUE ", "")}INDEX {Pre(t)}{Q(t.Name & "." & name)} ON {Q(t.Name)} ({String.Join(", ", cols)})")
            Catch ex As SqlServerException When ex.Number = 2627
                Throw Err(1505, $"The CREATE UNIQUE INDEX statement terminated because a duplicate key was found for the object name 'dbo.{t.Name}' and the index name '{name}'." & vbCrLf &
                              "Could not create constraint or index. See previous errors." & vbCrLf & "The statement has been terminated.")
            End Try
            Threading.Interlocked.Increment(Catalog.Version)
        End Sub

        ' ---------------------------------------------------------------- ALTER TABLE DROP
        Private Sub DropElements(st As AlterTableDropTableElementStatement)
            Dim t = Table(st.SchemaObjectName)
            For Each el In st.AlterTableDropTableElements
                Dim name = el.Name.Value
                Select Case el.TableElementType
                    Case TableElementType.Column
                        Dim c = t.Find(name)
                        If c Is Nothing Then
                            If el.IsIfExists Then Continue For
                            Throw Err(4924, $"ALTER TABLE DROP COLUMN failed because column '{name}' does not exist in table '{t.Name}'.")
                        End If
                        Dependents(t, c, "DROP COLUMN", Nothing)
                        Dim cols = t.Columns.Where(Function(x) x IsNot c).ToList
                        If c.Computed Then
                            S.Exec($"DELETE FROM {Pre(t)}__tsql_computed WHERE tbl = @t AND col = @c", "@t", t.Name, "@c", c.Name)
                        End If
                        If c.Identity Then S.Exec($"DELETE FROM {Pre(t)}__tsql_identity WHERE tbl = @t; DROP TRIGGER IF EXISTS {Pre(t)}{Q("__ident_" & t.Name)}; DROP TRIGGER IF EXISTS {Pre(t)}{Q("__identx_" & t.Name)}", "@t", t.Name)
                        Rebuild(t, cols, cols.ToDictionary(Function(x) x, Function(x) Q(x.Name)))
                        t = Reload(t)
                    Case TableElementType.Constraint, TableElementType.NotSpecified
                        If Not DropConstraint(t, name) Then
                            If el.IsIfExists Then Continue For
                            Throw Err(3728, $"'{name}' is not a constraint." & vbCrLf & "Could not drop constraint. See previous errors.")
                        End If
                        t = Reload(t)
                    Case Else
                        Throw SqlServerException.Unsupported("ALTER TABLE DROP " & el.TableElementType.ToString.ToUpperInvariant)
                End Select
            Next
        End Sub

        Private Function DropConstraint(t As TableDef, name As String) As Boolean
            ' a default
            For Each c In t.Columns.Where(Function(x) x.DefaultSql IsNot Nothing)
                If String.Equals(DefaultName(t, c), name, StringComparison.OrdinalIgnoreCase) Then
                    S.Exec($"UPDATE {Pre(t)}__tsql_columns SET dflt = NULL WHERE tbl = @t AND col = @c", "@t", t.Name, "@c", c.Name)
                    DropObject(t, name)
                    Return True
                End If
            Next
            ' a foreign key
            Dim fks = ForeignKeys(t)
            Dim fk = fks.Find(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
            If fk IsNot Nothing Then
                fks.Remove(fk)
                Rebuild(t, fkList:=fks)
                DropObject(t, fk.Name)
                Return True
            End If
            ' a primary key or unique constraint
            Dim k = AllKeys(t).FirstOrDefault(Function(x) x.Constraint AndAlso String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If k.Name Is Nothing Then Return False
            Dim refs = ReferencingFks(t).Where(Function(f) SameCols(f.RefCols.OrderBy(Function(x) x.ToLowerInvariant), k.Cols.OrderBy(Function(x) x.ToLowerInvariant))).ToList
            If refs.Count > 0 Then Throw Err(3725, $"The constraint '{k.Name}' is being referenced by table '{refs(0).Table}', foreign key constraint '{refs(0).Name}'." & vbCrLf & "Could not drop constraint. See previous errors.")
            If k.Sqlite IsNot Nothing Then
                S.Exec($"DROP INDEX {Pre(t)}{Q(k.Sqlite)}")
            Else
                Rebuild(t, {k.Name}.ToList)
            End If
            DropObject(t, k.Name)
            Return True
        End Function

        ''' <summary>SQL Server refuses to drop or change a column that a constraint, index or computed column uses (5074, 4922).</summary>
        Private Sub Dependents(t As TableDef, c As ColumnDef, what As String, newType As SqlType)
            Dim deps As New List(Of String)
            Dim sameName = newType IsNot Nothing AndAlso newType.Name = c.Type.Name
            Dim grows = sameName AndAlso (newType.Name = "varchar" OrElse newType.Name = "nvarchar" OrElse newType.Name = "varbinary") AndAlso (newType.Length < 0 OrElse (c.Type.Length >= 0 AndAlso newType.Length >= c.Type.Length))
            If c.DefaultSql IsNot Nothing AndAlso Not sameName Then deps.Add($"The object '{DefaultName(t, c)}' is dependent on column '{c.Name}'.")
            For Each k In AllKeys(t).Where(Function(x) x.Cols.Contains(c.Name, StringComparer.OrdinalIgnoreCase))
                If grows AndAlso Not k.Primary Then Continue For
                deps.Add(If(k.Constraint, $"The object '{k.Name}' is dependent on column '{c.Name}'.", $"The index '{k.Name}' is dependent on column '{c.Name}'."))
            Next
            For Each f In ForeignKeys(t).Where(Function(x) x.Cols.Contains(c.Name, StringComparer.OrdinalIgnoreCase)).Concat(ReferencingFks(t).Where(Function(x) x.RefCols.Contains(c.Name, StringComparer.OrdinalIgnoreCase)))
                If newType IsNot Nothing AndAlso SameType(newType, c.Type) Then Continue For
                deps.Add($"The object '{f.Name}' is dependent on column '{c.Name}'.")
            Next
            For Each kv In ComputedDefs(t).Where(Function(x) Not String.Equals(x.Key, c.Name, StringComparison.OrdinalIgnoreCase))
                If Text.RegularExpressions.Regex.IsMatch(kv.Value, "(^|[^\w@#$])\[?" & Text.RegularExpressions.Regex.Escape(c.Name) & "\]?($|[^\w@#$])", Text.RegularExpressions.RegexOptions.IgnoreCase) Then deps.Add($"The column '{kv.Key}' is dependent on column '{c.Name}'.")
            Next
            If deps.Count > 0 Then Throw Err(5074, String.Join(vbCrLf, deps) & vbCrLf & $"ALTER TABLE {what} {c.Name} failed because one or more objects access this column.")
        End Sub

        ' ---------------------------------------------------------------- ALTER COLUMN
        Private Sub AlterColumn(st As AlterTableAlterColumnStatement)
            Dim t = Table(st.SchemaObjectName)
            Dim name = st.ColumnIdentifier.Value
            Dim c = t.Find(name)
            If c Is Nothing Then Throw Err(4924, $"ALTER TABLE ALTER COLUMN failed because column '{name}' does not exist in table '{t.Name}'.")
            If c.Computed Then Throw Err(4928, $"Cannot alter column '{c.Name}' because it is 'COMPUTED'.")
            If st.DataType Is Nothing Then Throw SqlServerException.Unsupported("this ALTER COLUMN option")
            Dim nt = SqlType.FromRef(st.DataType)
            Dim nullable = st.AlterTableAlterColumnOption <> AlterTableAlterColumnOption.NotNull
            If c.Identity AndAlso nt.Family <> TypeFamily.Int AndAlso Not (nt.Family = TypeFamily.Exact AndAlso nt.Scale = 0) Then Throw Err(2749, $"Identity column '{c.Name}' must be of data type int, bigint, smallint, tinyint, or decimal or numeric with a scale of 0, unencrypted, and constrained to be nonnullable.")
            Dependents(t, c, "ALTER COLUMN", nt)
            If Not nullable AndAlso S.Scalar($"SELECT count(*) FROM (SELECT 1 FROM {t.SqlName} WHERE {Q(c.Name)} IS NULL LIMIT 1)") > 0 Then
                Throw Err(515, $"Cannot insert the value NULL into column '{c.Name}', table '{S.Database}.dbo.{t.Name}'; column does not allow nulls. UPDATE fails.", 16, 2)
            End If
            Dim n As New ColumnDef With {.Name = c.Name, .Type = nt, .Nullable = nullable OrElse c.Identity, .DefaultSql = c.DefaultSql, .Identity = c.Identity}
            Dim cols = t.Columns.Select(Function(x) If(x Is c, n, x)).ToList
            Dim vals = t.Columns.ToDictionary(Function(x) If(x Is c, n, x), Function(x) Q(x.Name))
            vals(n) = $"tsql_cvt({Q(c.Name)}, {Catalog.Lit(c.Type.ToString)}, {Catalog.Lit(nt.ToString)}, -1, 1)"
            Rebuild(t, cols, vals)
        End Sub

        ' ---------------------------------------------------------------- CHECK / NOCHECK CONSTRAINT
        Private Sub CheckConstraints(st As AlterTableConstraintModificationStatement)
            Dim t = Table(st.SchemaObjectName)
            Dim fks = ForeignKeys(t), changed = False
            Dim names = If(st.All, fks.Select(Function(f) f.Name).ToList, st.ConstraintNames.Select(Function(n) n.Value).ToList)
            For Each n In names
                Dim f = fks.Find(Function(x) String.Equals(x.Name, n, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then
                    If AllKeys(t).Any(Function(k) k.Constraint AndAlso String.Equals(k.Name, n, StringComparison.OrdinalIgnoreCase)) Then Continue For
                    Throw Err(4917, $"Constraint '{n}' does not exist.")
                End If
                Dim en = st.ConstraintEnforcement = ConstraintEnforcement.Check
                If en AndAlso st.ExistingRowsCheckEnforcement = ConstraintEnforcement.Check Then CheckRows(t, f, "ALTER TABLE")
                If f.Enabled <> en Then f.Enabled = en : changed = True
            Next
            If Not changed Then Return
            Rebuild(t, fkList:=fks)
            For Each f In fks
                S.Exec($"UPDATE {Pre(t)}__tsql_objects SET definition = @d WHERE name = @n AND parent = @t AND type = 'F'", "@d", f.Encode, "@n", f.Name, "@t", t.Name)
            Next
        End Sub

        ' ---------------------------------------------------------------- CREATE / DROP INDEX, TRUNCATE
        Private Sub CreateIndex(st As CreateIndexStatement)
            Dim t As TableDef = Nothing
            Try
                t = X.Tr.ResolveTable(st.OnName)
            Catch ex As SqlServerException When ex.Number = 208
                Throw Err(1088, $"Cannot find the object ""{st.OnName.BaseIdentifier.Value}"" because it does not exist or you do not have permissions.")
            End Try
            If IsView(t) Then Throw Err(1939, $"Cannot create index on view '{t.Name}' because the view is not schema bound.")
            Dim name = st.Name.Value
            If AllKeys(t).Any(Function(k) String.Equals(k.Name, name, StringComparison.OrdinalIgnoreCase)) Then Throw Err(1913, $"The operation failed because an index or statistics with name '{name}' already exists on table 'dbo.{t.Name}'.")
            Dim cols = st.Columns.Select(Function(c)
                                             Dim cn = c.Column.MultiPartIdentifier.Identifiers.Last.Value
                                             Return Q(ColOf(t, cn, 1911, $"Column name '{cn}' does not exist in the target table or view.").Name) & If(c.SortOrder = SortOrder.Descending, " DESC", "")
                                         End Function).ToList
            ' INCLUDE columns are only checked to exist and are then left out of the SQLite index.
            ' The filter WHERE clause and the WITH options of CREATE INDEX are never read either,
            ' so a filtered UNIQUE index checks every row here, whereas SQL Server checks only the
            ' rows the filter keeps.
            For Each c In st.IncludeColumns
                Dim cn = c.MultiPartIdentifier.Identifiers.Last.Value
                ColOf(t, cn, 1911, $"Column name '{cn}' does not exist in the target table or view.")
            Next
            MakeIndex(t, name, st.Unique, cols)
        End Sub

        Private Sub DropIndex(st As DropIndexStatement)
            For Each cl In st.DropIndexClauses
                Dim idx As String, tn As SchemaObjectName
                If TypeOf cl Is DropIndexClause Then
                    idx = CType(cl, DropIndexClause).Index.Value : tn = CType(cl, DropIndexClause).Object
                Else
                    Dim b = CType(cl, BackwardsCompatibleDropIndexClause).Index
                    idx = b.ChildIdentifier.Value
                    tn = New SchemaObjectName : tn.Identifiers.Add(b.BaseIdentifier)
                End If
                Dim t As TableDef = Nothing
                Try
                    t = X.Tr.ResolveTable(tn)
                Catch ex As SqlServerException When ex.Number = 208
                End Try
                Dim k = If(t Is Nothing, Nothing, AllKeys(t).FirstOrDefault(Function(x) String.Equals(x.Name, idx, StringComparison.OrdinalIgnoreCase)))
                If k.Name Is Nothing Then
                    If st.IsIfExists Then Continue For
                    Throw Err(3701, $"Cannot drop the index '{tn.BaseIdentifier.Value}.{idx}', because it does not exist or you do not have permission.", 11, 7)
                End If
                If k.Constraint Then Throw Err(3723, $"An explicit DROP INDEX is not allowed on index '{t.Name}.{k.Name}'. It is being used for {If(k.Primary, "PRIMARY KEY", "UNIQUE KEY")} constraint enforcement.")
                S.Exec($"DROP INDEX {Pre(t)}{Q(k.Sqlite)}")
                Threading.Interlocked.Increment(Catalog.Version)
            Next
        End Sub

        Private Sub Truncate(st As TruncateTableStatement)
            Dim t = Table(st.TableName)
            Dim refs = ReferencingFks(t).Where(Function(f) Not String.Equals(f.Table, t.Name, StringComparison.OrdinalIgnoreCase)).ToList
            If refs.Count > 0 Then Throw Err(4712, $"Cannot truncate table '{t.Name}' because it is being referenced by a FOREIGN KEY constraint.")
            ' SQLite runs this as an ordinary DELETE, which fires any DELETE triggers on the
            ' table, whereas SQL Server's TRUNCATE TABLE fires none.
            S.Exec($"DELETE FROM {t.SqlName}; UPDATE {Pre(t)}__tsql_identity SET cur = NULL WHERE tbl = @t", "@t", t.Name)
        End Sub
    End Class
End Namespace
