' Part of the SQL Server stand-in: the system catalog as the program reads it — sys.tables, views, objects, columns,
' types, schemas, indexes, partitions, allocation_units, procedures, databases, sysdatabases (also master.dbo.),
' INFORMATION_SCHEMA.TABLES/COLUMNS, sys.fn_helpcollations(), OBJECT_ID and OBJECT_NAME — built over sqlite_master
' and the __tsql_* tables of the database (object_id: 1000 + the __tsql_objects id, else 1000000 + the sqlite rowid).
Namespace Engine
    Partial Public Class Translator
        ''' <summary>Named tables that are not tables of the database (system views, INSERTED/DELETED); Nothing when not one.</summary>
        Public Shared ReadOnly MoreNamed As New List(Of Func(Of Translator, NamedTableReference, Scope, String))
        ''' <summary>Temp tables the stand-in keeps for itself (table variables, INSERTED/DELETED rows), by name; Nothing when not one.</summary>
        Public Shared TempTable As Func(Of Translator, String, TableDef)
    End Class

    ''' <summary>
    ''' Answers sys.*, INFORMATION_SCHEMA and sysdatabases names with SQL, either over VALUES rows
    ''' or over sqlite_master and the __tsql_objects, __tsql_columns and __tsql_identity tables.
    ''' RegisterStandIn hooks SystemView, Collations, tsql_typeinfo, OBJECT_ID and OBJECT_NAME into
    ''' Translator and Builtins. ObjectsSql is the object list shared by the views and the lookups.
    ''' ColumnsSql adds each column's type text, which tsql_typeinfo turns into sys.columns figures.
    ''' SystemView adds each view it answers as a Source of the current Scope.
    ''' </summary>
    Public Module SystemCatalog
        Private ReadOnly TypeIds As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase) From {
            {"image", 34}, {"text", 35}, {"uniqueidentifier", 36}, {"date", 40}, {"time", 41}, {"datetime2", 42}, {"datetimeoffset", 43},
            {"tinyint", 48}, {"smallint", 52}, {"int", 56}, {"smalldatetime", 58}, {"real", 59}, {"money", 60}, {"datetime", 61},
            {"float", 62}, {"sql_variant", 98}, {"ntext", 99}, {"bit", 104}, {"decimal", 106}, {"numeric", 108}, {"smallmoney", 122},
            {"bigint", 127}, {"varbinary", 165}, {"varchar", 167}, {"binary", 173}, {"char", 175}, {"timestamp", 189}, {"nvarchar", 231},
            {"nchar", 239}, {"xml", 241}}

        Public Sub RegisterStandIn()
            Translator.MoreNamed.Add(AddressOf SystemView)
            Translator.MoreTables.Add(AddressOf Collations)
            AddHandler Builtins.Registering, Sub(c) c.CreateFunction(Of Object, String, Object)("tsql_typeinfo", AddressOf TypeInfo, True)
            Translator.Builtin("OBJECT_ID") = Function(tr, a, f) ObjectLookup(tr, a(0), "object_id", "name", If(a.Count > 1, a(1), Nothing), SqlType.Int)
            ' A second argument (a database id) is ignored here; SQL Server looks the id up in
            ' that database.
            Translator.Builtin("OBJECT_NAME") = Function(tr, a, f) ObjectLookup(tr, a(0), "name", "object_id", Nothing, SqlType.NVarChar(128))
        End Sub

        ''' <summary>A T-SQL type text (or SQLite's declared type) as sys.columns describes it: id, len, prec, scale, str, name.</summary>
        Public Function TypeInfo(text As Object, what As String) As Object
            If text Is Nothing OrElse TypeOf text Is DBNull OrElse CStr(text).Trim = "" Then text = "varchar(max)"
            Dim t = Builtins.TypeOfName(CStr(text))
            Dim n = t.Name
            If Not TypeIds.ContainsKey(n) Then
                Dim u = n.ToUpperInvariant
                n = If(u.Contains("INT"), "int", If(u.Contains("REAL") OrElse u.Contains("FLOA") OrElse u.Contains("DOUB"), "float", If(u.Contains("NUM") OrElse u.Contains("DEC"), "numeric", If(u.Contains("BLOB"), "varbinary", "varchar"))))
                t = SqlType.Parse(n & If(n.EndsWith("char") OrElse n = "varbinary", "(max)", ""))
            End If
            Dim fixedLen As New Dictionary(Of String, Integer) From {{"int", 4}, {"bigint", 8}, {"smallint", 2}, {"tinyint", 1}, {"bit", 1}, {"float", 8}, {"real", 4}, {"money", 8}, {"smallmoney", 4},
                {"datetime", 8}, {"smalldatetime", 4}, {"date", 3}, {"time", 5}, {"datetime2", 8}, {"datetimeoffset", 10}, {"uniqueidentifier", 16}, {"text", 16}, {"ntext", 16}, {"image", 16}, {"xml", -1}, {"timestamp", 8}}
            Dim prec As New Dictionary(Of String, Integer) From {{"int", 10}, {"bigint", 19}, {"smallint", 5}, {"tinyint", 3}, {"bit", 1}, {"float", 53}, {"real", 24}, {"money", 19}, {"smallmoney", 10},
                {"datetime", 23}, {"smalldatetime", 16}, {"date", 10}, {"time", 16}, {"datetime2", 27}, {"datetimeoffset", 34}}
            Select Case what
                Case "id" : Return CLng(TypeIds(n))
                Case "name" : Return n
                Case "str" : Return If(t.Family = TypeFamily.Str AndAlso n <> "xml", 1L, 0L)
                ' ntext gets 2147483647 here, while SQL Server reports 1073741823 characters for
                ' ntext.
                Case "chars" : Return If(t.Family = TypeFamily.Str OrElse t.Family = TypeFamily.Binary, CObj(CLng(If(n = "text" OrElse n = "ntext" OrElse n = "image", 2147483647, t.Length))), DBNull.Value)
                Case "len"
                    ' time, datetime2 and datetimeoffset always get 5, 8 and 10 bytes here, and
                    ' scale 7 below, whatever scale was declared; SQL Server follows the declared
                    ' scale, so datetime2(3) has max_length 7 and scale 3.
                    If fixedLen.ContainsKey(n) Then Return CLng(fixedLen(n))
                    If t.Family = TypeFamily.Exact Then Return CLng(If(t.Precision <= 9, 5, If(t.Precision <= 19, 9, If(t.Precision <= 28, 13, 17))))
                    Return CLng(If(t.Length < 0, -1, t.Length * If(t.IsUnicode, 2, 1)))
                Case "prec" : Return CLng(If(t.Family = TypeFamily.Exact, t.Precision, If(prec.ContainsKey(n), prec(n), 0)))
                Case Else : Return CLng(If(t.Family = TypeFamily.Exact, t.Scale, If(n = "datetime", 3, If(n = "time" OrElse n = "datetime2" OrElse n = "datetimeoffset", 7, 0))))
            End Select
        End Function

        Private Function Cols(spec As String) As List(Of ColumnDef)
            Return spec.Split(","c).Select(Function(x)
                                               Dim p = x.Trim.IndexOf(" "c)
                                               Return New ColumnDef With {.Name = x.Trim.Substring(0, p), .Type = SqlType.Parse(x.Trim.Substring(p + 1).Replace(";", ","))}
                                           End Function).ToList
        End Function

        ''' <summary>Rows made here, as a SELECT over VALUES with the given columns.</summary>
        Public Function ValuesSql(c As List(Of ColumnDef), rows As IEnumerable(Of Object())) As String
            Dim vals = rows.Select(Function(r) "(" & String.Join(", ", r.Select(Function(v, i) Translator.Constant(v, c(i).Type).Sql)) & ")").ToList
            If vals.Count = 0 Then Return "SELECT " & String.Join(", ", c.Select(Function(x) "NULL AS " & Catalog.Q(x.Name))) & " WHERE 0"
            Return "SELECT " & String.Join(", ", c.Select(Function(x, i) $"column{i + 1} AS {Catalog.Q(x.Name)}")) & " FROM (VALUES " & String.Join(", ", vals) & ")"
        End Function

        ''' <summary>Every object of a database (tables and views of SQLite, the rest from __tsql_objects): object_id, name, type, parent_object_id, created.</summary>
        Public Function ObjectsSql(p As String) As String
            Return $"SELECT coalesce(o.id + 1000, m.rowid + 1000000) AS object_id, m.name AS name, CASE m.type WHEN 'table' THEN 'U' ELSE 'V' END AS type, 0 AS parent_object_id, coalesce(o.created, '2000-01-01 00:00:00') AS created " &
                   $"FROM {p}sqlite_master m LEFT JOIN {p}__tsql_objects o ON o.name = m.name AND o.type = CASE m.type WHEN 'table' THEN 'U' ELSE 'V' END " &
                   $"WHERE m.type IN ('table','view') AND m.name NOT LIKE '\_\_%' ESCAPE '\' AND m.name NOT LIKE 'sqlite\_%' ESCAPE '\' UNION ALL " &
                   $"SELECT o.id + 1000, o.name, CASE o.type WHEN 'TRX' THEN 'TR' ELSE o.type END, coalesce((SELECT x.id + 1000 FROM {p}__tsql_objects x WHERE x.name = o.parent AND x.type = 'U'), 0), o.created " &
                   $"FROM {p}__tsql_objects o WHERE o.type NOT IN ('U','V')"
        End Function

        Private Function ColumnsSql(s As Session, p As String, schema As String) As String
            ' A view SQLite no longer compiles (a view or table under it was made again without a column) is left out, as SQL Server's catalog still answers then.
            ' Found again only when the catalog has changed: the database update asks sys.columns hundreds of times.
            Dim key = s.File & "|" & p & "|" & schema, ver = Catalog.Version, hit As Tuple(Of Integer, List(Of String)) = Nothing
            If BrokenViews.TryGetValue(key, hit) AndAlso hit.Item1 = ver Then Return ColumnsSql(p, schema, hit.Item2)
            Dim views As New List(Of String), broken As New List(Of String)
            Using rd = s.Query($"SELECT name FROM {p}sqlite_master WHERE type = 'view'")
                While rd.Read : views.Add(rd.GetString(0)) : End While
            End Using
            For Each v In views
                Try : s.Scalar("SELECT count(*) FROM pragma_table_xinfo(@v, @s)", "@v", v, "@s", schema) : Catch ex As Exception : broken.Add(Catalog.Lit(v)) : End Try
            Next
            BrokenViews(key) = Tuple.Create(ver, broken)
            Return ColumnsSql(p, schema, broken)
        End Function

        Private ReadOnly BrokenViews As New ConcurrentDictionary(Of String, Tuple(Of Integer, List(Of String)))

        Private Function ColumnsSql(p As String, schema As String, broken As List(Of String)) As String
            Return $"SELECT o.object_id, o.name AS tbl, o.type AS otype, x.name, x.cid + 1 AS ord, coalesce(c.type, x.type) AS tt, coalesce(c.nullable, 1 - x.""notnull"") AS nullable, " &
                   $"CASE WHEN i.col IS NULL THEN 0 ELSE 1 END AS ident, CASE WHEN x.hidden IN (2, 3) THEN 1 ELSE 0 END AS computed, c.dflt FROM ({ObjectsSql(p)}) o " &
                   $"JOIN pragma_table_xinfo(o.name, {Catalog.Lit(schema)}) x LEFT JOIN {p}__tsql_columns c ON c.tbl = o.name AND c.col = x.name " &
                   $"LEFT JOIN {p}__tsql_identity i ON i.tbl = o.name AND i.col = x.name WHERE o.type IN ('U','V') AND x.hidden <> 1" & If(broken.Count = 0, "", $" AND o.name NOT IN ({String.Join(", ", broken)})")
        End Function

        Private Const ObjectCols As String = "name nvarchar(128), object_id int, principal_id int, schema_id int, parent_object_id int, type char(2), type_desc nvarchar(60), create_date datetime, modify_date datetime, is_ms_shipped bit, is_published bit, is_schema_published bit"
        Private Function ObjectsView(p As String, types As String) As String
            ' Object types outside this CASE get a NULL type_desc, and modify_date always equals
            ' create_date; SQL Server describes every type and moves modify_date on ALTER.
            Return "SELECT name, object_id, NULL AS principal_id, 1 AS schema_id, parent_object_id, type, CASE type WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' WHEN 'P' THEN 'SQL_STORED_PROCEDURE' " &
                   "WHEN 'FN' THEN 'SQL_SCALAR_FUNCTION' WHEN 'TR' THEN 'SQL_TRIGGER' WHEN 'PK' THEN 'PRIMARY_KEY_CONSTRAINT' WHEN 'UQ' THEN 'UNIQUE_CONSTRAINT' WHEN 'D' THEN 'DEFAULT_CONSTRAINT' " &
                   "WHEN 'F' THEN 'FOREIGN_KEY_CONSTRAINT' WHEN 'C' THEN 'CHECK_CONSTRAINT' END AS type_desc, datetime(created, 'localtime') AS create_date, datetime(created, 'localtime') AS modify_date, " &
                   $"0 AS is_ms_shipped, 0 AS is_published, 0 AS is_schema_published FROM ({ObjectsSql(p)}){If(types = "", "", " WHERE type IN (" & types & ")")}"
        End Function

        ''' <summary>The user tables of a database with their primary key, rows and (estimated) 8 KB pages.</summary>
        Private Function TableStats(s As Session, p As String, schema As String) As List(Of (Id As Integer, Name As String, Pk As String, Rows As Long, Pages As Long))
            Dim r As New List(Of (Id As Integer, Name As String, Pk As String, Rows As Long, Pages As Long))
            Dim widths As New List(Of Long)
            Using rd = s.Query($"SELECT o.object_id, o.name, (SELECT k.name FROM {p}__tsql_objects k WHERE k.parent = o.name AND k.type = 'PK'), (SELECT count(*) FROM pragma_table_info(o.name, @s)) FROM ({ObjectsSql(p)}) o WHERE o.type = 'U'", "@s", schema)
                While rd.Read
                    r.Add((CInt(rd.GetInt64(0)), rd.GetString(1), If(rd.IsDBNull(2), Nothing, rd.GetString(2)), 0, 0))
                    widths.Add(rd.GetInt64(3) + 1)
                End While
            End Using
            Dim total = CLng(s.Scalar("SELECT c.page_count * z.page_size / 8192 FROM pragma_page_count(@s) c, pragma_page_size(@s) z", "@s", schema))
            Dim rows = r.Select(Function(x) CLng(s.Scalar($"SELECT count(*) FROM {p}{Catalog.Q(x.Name)}"))).ToList
            Dim sum = Math.Max(1L, rows.Select(Function(n, i) n * widths(i)).Sum)
            Return r.Select(Function(x, i) (x.Id, x.Name, x.Pk, rows(i), If(rows(i) = 0, 0L, Math.Max(1L, total * rows(i) * widths(i) \ sum)))).ToList
        End Function

        ''' <summary>sys.* and INFORMATION_SCHEMA.* views, and sysdatabases.</summary>
        Private Function SystemView(tr As Translator, n As NamedTableReference, sc As Scope) As String
            Dim o = n.SchemaObject
            Dim schema = o.SchemaIdentifier?.Value, name = o.BaseIdentifier.Value.ToLowerInvariant, db = o.DatabaseIdentifier?.Value
            Dim isSys = String.Equals(schema, "sys", StringComparison.OrdinalIgnoreCase)
            Dim isInfo = String.Equals(schema, "INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)
            If Not isSys AndAlso Not isInfo AndAlso Not (name = "sysdatabases" AndAlso (schema Is Nothing OrElse schema.Equals("dbo", StringComparison.OrdinalIgnoreCase))) Then Return Nothing
            Dim s = tr.S
            Dim sch = s.SchemaOf(db)
            Dim p = If(sch = "", "", Catalog.Q(sch) & ".")
            Dim dbName = If(db, s.Database)
            Dim c As List(Of ColumnDef), sql As String
            Select Case If(isInfo, "info." & name, name)
                Case "tables", "views", "objects", "procedures"
                    c = Cols(ObjectCols)
                    sql = ObjectsView(p, If(name = "tables", "'U'", If(name = "views", "'V'", If(name = "procedures", "'P'", ""))))
                Case "schemas"
                    c = Cols("name nvarchar(128), schema_id int, principal_id int")
                    ' Only these four rows appear; SQL Server also lists the fixed-role schemas
                    ' such as db_owner, with ids from 16384.
                    sql = ValuesSql(c, {"dbo", "guest", "INFORMATION_SCHEMA", "sys"}.Select(Function(x, i) New Object() {x, i + 1, i + 1}))
                Case "types"
                    c = Cols("name nvarchar(128), system_type_id tinyint, user_type_id int, schema_id int, principal_id int, max_length smallint, precision tinyint, scale tinyint, collation_name nvarchar(128), is_nullable bit, is_user_defined bit, is_assembly_type bit")
                    ' The system types here lack hierarchyid, geometry and geography, which SQL
                    ' Server's sys.types lists.
                    sql = ValuesSql(c, TypeIds.Select(Function(k) New Object() {k.Key, k.Value, k.Value, 4, DBNull.Value, TypeInfo(k.Key, "len"), TypeInfo(k.Key, "prec"), TypeInfo(k.Key, "scale"),
                                                                        If(CLng(TypeInfo(k.Key, "str")) = 1, CObj("SQL_Latin1_General_CP1_CI_AS"), DBNull.Value), True, False, False}).
                                           Append(New Object() {"sysname", 231, 256, 4, DBNull.Value, 256, 0, 0, "SQL_Latin1_General_CP1_CI_AS", False, False, False}))
                Case "columns"
                    c = Cols("object_id int, name nvarchar(128), column_id int, system_type_id tinyint, user_type_id int, max_length smallint, precision tinyint, scale tinyint, collation_name nvarchar(128), is_nullable bit, is_identity bit, is_computed bit")
                    sql = "SELECT object_id, name, ord AS column_id, tsql_typeinfo(tt, 'id') AS system_type_id, tsql_typeinfo(tt, 'id') AS user_type_id, tsql_typeinfo(tt, 'len') AS max_length, " &
                          "tsql_typeinfo(tt, 'prec') AS precision, tsql_typeinfo(tt, 'scale') AS scale, CASE WHEN tsql_typeinfo(tt, 'str') = 1 THEN 'SQL_Latin1_General_CP1_CI_AS' END AS collation_name, " &
                          $"nullable AS is_nullable, ident AS is_identity, computed AS is_computed FROM ({ColumnsSql(s, p, If(sch = "", "main", sch))})"
                Case "indexes", "partitions", "allocation_units"
                    Dim st = TableStats(s, p, If(sch = "", "main", sch))
                    Select Case name
                        Case "indexes"
                            c = Cols("object_id int, name nvarchar(128), index_id int, type tinyint, type_desc nvarchar(60), is_unique bit, data_space_id int, is_primary_key bit, is_unique_constraint bit")
                            ' Each user table gets one row here; SQL Server also lists
                            ' nonclustered indexes and the indexes of unique constraints.
                            sql = ValuesSql(c, st.Select(Function(x) New Object() {x.Id, If(x.Pk, CObj(DBNull.Value)), If(x.Pk Is Nothing, 0, 1), If(x.Pk Is Nothing, 0, 1), If(x.Pk Is Nothing, "HEAP", "CLUSTERED"), x.Pk IsNot Nothing, 1, x.Pk IsNot Nothing, False}))
                        Case "partitions"
                            c = Cols("partition_id bigint, object_id int, index_id int, partition_number int, hobt_id bigint, rows bigint, data_compression tinyint")
                            sql = ValuesSql(c, st.Select(Function(x) New Object() {x.Id * 100L + 1, x.Id, If(x.Pk Is Nothing, 0, 1), 1, x.Id * 100L + 1, x.Rows, 0}))
                        Case Else
                            c = Cols("allocation_unit_id bigint, type tinyint, type_desc nvarchar(60), container_id bigint, data_space_id int, total_pages bigint, used_pages bigint, data_pages bigint")
                            ' Total, used and data pages all take the one TableStats estimate; SQL
                            ' Server reports them separately.
                            sql = ValuesSql(c, st.Select(Function(x) New Object() {x.Id * 100L + 1, 1, "IN_ROW_DATA", x.Id * 100L + 1, 1, x.Pages, x.Pages, x.Pages}))
                    End Select
                Case "databases"
                    c = Cols("name nvarchar(128), database_id int, source_database_id int, create_date datetime, compatibility_level tinyint, collation_name nvarchar(128), user_access tinyint, user_access_desc nvarchar(60), is_read_only bit, state tinyint, state_desc nvarchar(60), recovery_model tinyint, recovery_model_desc nvarchar(60)")
                    sql = ValuesSql(c, DatabaseFiles.List.Select(Function(x) New Object() {x.Name, x.Id, DBNull.Value, x.Created, 150, "SQL_Latin1_General_CP1_CI_AS", 0, "MULTI_USER", False, 0, "ONLINE", 3, "SIMPLE"}))
                Case "sysdatabases"
                    c = Cols("name nvarchar(128), dbid smallint, sid varbinary(85), mode smallint, status int, status2 int, crdate datetime, reserved datetime, category int, cmptlevel tinyint, filename nvarchar(260), version smallint")
                    sql = ValuesSql(c, DatabaseFiles.List.Select(Function(x) New Object() {x.Name, x.Id, New Byte() {1}, 0, 65544, 1090519040, x.Created, New Date(1900, 1, 1), 0, 150, x.FileName, 904}))
                Case "info.tables"
                    c = Cols("TABLE_CATALOG nvarchar(128), TABLE_SCHEMA nvarchar(128), TABLE_NAME nvarchar(128), TABLE_TYPE varchar(10)")
                    sql = $"SELECT {Catalog.Lit(dbName)} AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'U' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM ({ObjectsSql(p)}) WHERE type IN ('U','V')"
                Case "info.columns"
                    c = Cols("TABLE_CATALOG nvarchar(128), TABLE_SCHEMA nvarchar(128), TABLE_NAME nvarchar(128), COLUMN_NAME nvarchar(128), ORDINAL_POSITION int, COLUMN_DEFAULT nvarchar(4000), IS_NULLABLE varchar(3), DATA_TYPE nvarchar(128), " &
                             "CHARACTER_MAXIMUM_LENGTH int, CHARACTER_OCTET_LENGTH int, NUMERIC_PRECISION tinyint, NUMERIC_SCALE int, DATETIME_PRECISION smallint, COLLATION_NAME nvarchar(128)")
                    sql = $"SELECT {Catalog.Lit(dbName)} AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, tbl AS TABLE_NAME, name AS COLUMN_NAME, ord AS ORDINAL_POSITION, CASE WHEN dflt LIKE '(%' THEN dflt WHEN dflt IS NOT NULL THEN '(' || dflt || ')' END AS COLUMN_DEFAULT, " &
                          "CASE WHEN nullable = 1 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE, tsql_typeinfo(tt, 'name') AS DATA_TYPE, tsql_typeinfo(tt, 'chars') AS CHARACTER_MAXIMUM_LENGTH, " &
                          "CASE WHEN tsql_typeinfo(tt, 'chars') IS NOT NULL THEN tsql_typeinfo(tt, 'len') END AS CHARACTER_OCTET_LENGTH, CASE WHEN tsql_typeinfo(tt, 'prec') > 0 AND tsql_typeinfo(tt, 'id') NOT IN (40, 41, 42, 43, 58, 61) THEN tsql_typeinfo(tt, 'prec') END AS NUMERIC_PRECISION, " &
                          "CASE WHEN tsql_typeinfo(tt, 'prec') > 0 AND tsql_typeinfo(tt, 'id') NOT IN (40, 41, 42, 43, 58, 61, 59, 62) THEN tsql_typeinfo(tt, 'scale') END AS NUMERIC_SCALE, CASE WHEN tsql_typeinfo(tt, 'id') IN (40, 41, 42, 43, 58, 61) THEN tsql_typeinfo(tt, 'scale') END AS DATETIME_PRECISION, " &
                          $"CASE WHEN tsql_typeinfo(tt, 'str') = 1 THEN 'SQL_Latin1_General_CP1_CI_AS' END AS COLLATION_NAME FROM ({ColumnsSql(s, p, If(sch = "", "main", sch))})"
                Case Else
                    Throw SqlServerException.InvalidObject(Translator.TextOf(o).Replace("[", "").Replace("]", ""))
            End Select
            Dim src As New Source With {.Alias = If(n.Alias?.Value, o.BaseIdentifier.Value), .Table = New TableDef With {.Schema = "", .Name = o.BaseIdentifier.Value, .Columns = c}}
            src.Columns.AddRange(c)
            sc.Sources.Add(src)
            Return "(" & sql & ") AS " & Catalog.Q(src.Alias)
        End Function

        Private Function Collations(tr As Translator, r As TableReference, sc As Scope) As String
            Dim f = TryCast(r, SchemaObjectFunctionTableReference)
            If f Is Nothing OrElse Not f.SchemaObject.BaseIdentifier.Value.Equals("fn_helpcollations", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim c = Cols("name nvarchar(128), description nvarchar(1000)")
            ' Seven names, each described by itself with spaces for underscores; SQL Server's
            ' fn_helpcollations returns far more, with descriptive text.
            Dim names = {"Latin1_General_BIN", "Latin1_General_CI_AS", "Latin1_General_CS_AS", "Latin1_General_100_CI_AS", "SQL_Latin1_General_CP1_CI_AI", "SQL_Latin1_General_CP1_CI_AS", "SQL_Latin1_General_CP1_CS_AS"}
            Dim src As New Source With {.Alias = If(f.Alias?.Value, "fn_helpcollations")}
            src.Columns.AddRange(c)
            sc.Sources.Add(src)
            Return "(" & ValuesSql(c, names.Select(Function(x) New Object() {x, x.Replace("_", " ")})) & ") AS " & Catalog.Q(src.Alias)
        End Function

        ''' <summary>OBJECT_ID(name[, type]) and OBJECT_NAME(id): looked up now for a constant, else a subquery.</summary>
        Private Function ObjectLookup(tr As Translator, arg As TExpr, want As String, key As String, type As TExpr, t As SqlType) As TExpr
            Dim p = "", k = arg
            If arg.IsConst AndAlso key = "name" Then
                If TypeOf arg.Value Is DBNull Then Return Translator.Constant(DBNull.Value, t)
                Dim parts = CStr(arg.Value).Split("."c).Select(Function(x) x.Trim.TrimStart("["c).TrimEnd("]"c)).ToList
                Dim name = parts.Last
                If name.StartsWith("#") Then Return Translator.Constant(If(tr.S.Scalar("SELECT rowid + 1000000 FROM temp.sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", "@n", name), DBNull.Value), t)
                ' Only a database part is used, so 'x.T' finds T in any schema, and sys.* names
                ' give NULL; SQL Server checks the schema and returns ids for system views.
                If parts.Count > 2 AndAlso parts(parts.Count - 3) <> "" Then
                    Dim sch = tr.S.SchemaOf(parts(parts.Count - 3))
                    p = If(sch = "", "", Catalog.Q(sch) & ".")
                End If
                k = Translator.Constant(name, SqlType.NVarChar(128))
            End If
            Dim filter = If(type Is Nothing, "", $" AND type = rtrim({type.Sql}) COLLATE NOCASE")
            Dim sql = $"(SELECT {want} FROM ({ObjectsSql(p)}) WHERE {key} = {k.Sql}{If(key = "name", " COLLATE NOCASE", "")}{filter})"
            If k.IsConst AndAlso (type Is Nothing OrElse type.IsConst) Then Return Translator.Constant(If(tr.S.Scalar("SELECT " & sql), DBNull.Value), t)
            Return New TExpr(sql, t)
        End Function
    End Module
End Namespace
