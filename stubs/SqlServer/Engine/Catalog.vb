' Part of the SQL Server stand-in: the T-SQL definitions kept beside the SQLite tables (declared types, identity, defaults, objects).

Namespace Engine
    Public Class ColumnDef
        Public Name As String
        Public Type As SqlType
        Public Nullable As Boolean = True
        Public DefaultSql As String         ' T-SQL text of the default, or Nothing
        Public Identity As Boolean
        Public Computed As Boolean          ' a computed column (SQLite: a generated column)
    End Class

    Public Class TableDef
        Public Schema As String             ' SQLite schema: "" (the current database), "temp" or an attached database
        Public Name As String
        Public Columns As New List(Of ColumnDef)
        Public IdentitySeed As Long = 1, IdentityIncr As Long = 1
        Public Function Find(name As String) As ColumnDef
            Return Columns.Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public ReadOnly Property IdentityColumn As ColumnDef
            Get
                Return Columns.Find(Function(c) c.Identity)
            End Get
        End Property
        ''' <summary>The table as SQLite names it in a statement.</summary>
        Public ReadOnly Property SqlName As String
            Get
                Return Catalog.Qualified(Schema, Name)
            End Get
        End Property
    End Class

    ''' <summary>A PRIMARY KEY or UNIQUE constraint as it goes into the SQLite table.</summary>
    Public Class KeyDef
        Public Name As String, PrimaryKey As Boolean, Columns As New List(Of String)
    End Class

    Public Module Catalog
        ''' <summary>Raised by every change of a definition, so cached definitions are read again.</summary>
        Public Version As Integer

        Public Function Q(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function
        Public Function Qualified(schema As String, name As String) As String
            Return If(schema = "", "", Q(schema) & ".") & Q(name)
        End Function
        Public Function Lit(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Const MetaDdl As String =
            "CREATE TABLE IF NOT EXISTS {0}__tsql_columns(tbl TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, ord INTEGER, type TEXT, nullable INTEGER, dflt TEXT, PRIMARY KEY(tbl, col));" &
            "CREATE TABLE IF NOT EXISTS {0}__tsql_identity(tbl TEXT COLLATE NOCASE PRIMARY KEY, col TEXT, seed INTEGER, incr INTEGER, cur INTEGER);" &
            "CREATE TABLE IF NOT EXISTS {0}__tsql_objects(id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT COLLATE NOCASE, type TEXT, parent TEXT COLLATE NOCASE, definition TEXT, created TEXT);"

        ''' <summary>Makes the catalog tables in a schema of the connection (a new database, or temp).</summary>
        Public Sub EnsureMeta(conn As SqliteConnection, schema As String)
            Using c = conn.CreateCommand
                c.CommandText = String.Format(MetaDdl, If(schema = "", "", Q(schema) & "."))
                c.ExecuteNonQuery()
            End Using
        End Sub

        Public Function GetTable(s As Session, schema As String, name As String) As TableDef
            Dim key = schema.ToLowerInvariant & "|" & name.ToLowerInvariant
            Dim t As TableDef = Nothing
            If s.TableCache.TryGetValue(key, t) AndAlso s.TableCacheVersion = Version Then Return t
            If s.TableCacheVersion <> Version Then s.TableCache.Clear() : s.TableCacheVersion = Version
            t = LoadTable(s, schema, name)
            s.TableCache(key) = t
            Return t
        End Function

        Private Function LoadTable(s As Session, schema As String, name As String) As TableDef
            Dim p = If(schema = "", "", Q(schema) & ".")
            If schema = "temp" Then EnsureMeta(s.Conn, "temp")
            Dim t As New TableDef With {.Schema = schema, .Name = name}
            Using r = s.Query($"SELECT m.name, c.col, c.type, c.nullable, c.dflt, i.col, i.seed, i.incr FROM {p}sqlite_master m LEFT JOIN {p}__tsql_columns c ON c.tbl = m.name LEFT JOIN {p}__tsql_identity i ON i.tbl = m.name WHERE m.type IN ('table','view') AND m.name = @n COLLATE NOCASE ORDER BY c.ord", "@n", name)
                While r.Read
                    t.Name = r.GetString(0)
                    If r.IsDBNull(1) Then Continue While
                    Dim c As New ColumnDef With {.Name = r.GetString(1), .Type = SqlType.Parse(r.GetString(2)), .Nullable = r.GetInt64(3) <> 0,
                                                 .DefaultSql = If(r.IsDBNull(4), Nothing, r.GetString(4))}
                    If Not r.IsDBNull(5) AndAlso String.Equals(r.GetString(5), c.Name, StringComparison.OrdinalIgnoreCase) Then
                        c.Identity = True : t.IdentitySeed = r.GetInt64(6) : t.IdentityIncr = r.GetInt64(7)
                    End If
                    t.Columns.Add(c)
                End While
            End Using
            If t.Columns.Count > 0 Then
                Using r = s.Query("SELECT name FROM pragma_table_xinfo(@n, @s) WHERE hidden IN (2, 3)", "@n", t.Name, "@s", If(schema = "", "main", schema))
                    While r.Read
                        Dim c = t.Find(r.GetString(0))
                        If c IsNot Nothing Then c.Computed = True
                    End While
                End Using
                Return t
            End If
            ' a table or view SQLite has without T-SQL definitions: its columns with the types their values give
            Using r = s.Query($"SELECT name, type FROM pragma_table_info(@n, @s)", "@n", t.Name, "@s", If(schema = "", "main", schema))
                While r.Read
                    t.Columns.Add(New ColumnDef With {.Name = r.GetString(0), .Type = If(r.GetString(1) = "", Nothing, SqlType.Parse(r.GetString(1)))})
                End While
            End Using
            Return If(t.Columns.Count = 0, Nothing, t)
        End Function

        ''' <summary>The SQLite CREATE TABLE for a definition (also used to build a table again after ALTER TABLE).</summary>
        Public Function SqliteCreate(t As TableDef, keys As IEnumerable(Of KeyDef)) As String
            Dim cols = t.Columns.Select(Function(c) Q(c.Name) & " " & If(c.Type.SqliteDecl = "INTEGER", "INT", c.Type.SqliteDecl) &
                                            If(c.Type.Family = TypeFamily.Str, " COLLATE CI", "") & If(c.Nullable OrElse c.Identity, "", " NOT NULL")).ToList
            For Each k In keys
                cols.Add(If(k.Name Is Nothing, "", "CONSTRAINT " & Q(k.Name) & " ") & If(k.PrimaryKey, "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", k.Columns.Select(AddressOf Q)) & ")")
            Next
            Return $"CREATE TABLE {t.SqlName} ({String.Join(", ", cols)})"
        End Function

        ''' <summary>Creates the SQLite table and writes its T-SQL definitions.</summary>
        Public Sub CreateTable(s As Session, t As TableDef, keys As List(Of KeyDef))
            If t.Schema = "temp" Then EnsureMeta(s.Conn, "temp")
            Dim p = If(t.Schema = "", "", Q(t.Schema) & ".")
            Dim sql As New StringBuilder(SqliteCreate(t, keys) & ";")
            For i = 0 To t.Columns.Count - 1
                Dim c = t.Columns(i)
                sql.Append($"INSERT INTO {p}__tsql_columns VALUES ({Lit(t.Name)}, {Lit(c.Name)}, {i}, {Lit(c.Type.ToString)}, {If(c.Nullable, 1, 0)}, {If(c.DefaultSql Is Nothing, "NULL", Lit(c.DefaultSql))});")
            Next
            sql.Append($"INSERT INTO {p}__tsql_objects(name, type, parent, created) VALUES ({Lit(t.Name)}, 'U', NULL, datetime('now'));")
            For Each k In keys
                ' A key without a name gets no row here, unlike SQL Server, which gives an unnamed
                ' PRIMARY KEY or UNIQUE constraint a generated name and keeps it as an object.
                If k.Name IsNot Nothing Then sql.Append($"INSERT INTO {p}__tsql_objects(name, type, parent, definition, created) VALUES ({Lit(k.Name)}, {If(k.PrimaryKey, "'PK'", "'UQ'")}, {Lit(t.Name)}, {Lit(String.Join(",", k.Columns))}, datetime('now'));")
            Next
            Dim id = t.IdentityColumn
            If id IsNot Nothing Then
                sql.Append($"INSERT OR REPLACE INTO {p}__tsql_identity VALUES ({Lit(t.Name)}, {Lit(id.Name)}, {t.IdentitySeed}, {t.IdentityIncr}, NULL);")
                sql.Append(IdentityTriggers(t))
            End If
            s.Exec(sql.ToString)
            Interlocked.Increment(Version)
        End Sub

        ''' <summary>SQLite triggers that give an identity column its next value, as SQL Server does.</summary>
        Public Function IdentityTriggers(t As TableDef) As String
            Dim p = If(t.Schema = "", "", Q(t.Schema) & "."), n = Lit(t.Name), c = Q(t.IdentityColumn.Name)
            ' The counter in __tsql_identity moves inside the same SQLite transaction as the
            ' insert, so a rollback gives the used values back, unlike SQL Server, where identity
            ' values taken by a rolled-back insert are not given out again.
            Return $"CREATE TRIGGER {p}{Q("__ident_" & t.Name)} AFTER INSERT ON {Q(t.Name)} FOR EACH ROW WHEN NEW.{c} IS NULL BEGIN " &
                   $"UPDATE __tsql_identity SET cur = CASE WHEN cur IS NULL THEN seed ELSE cur + incr END WHERE tbl = {n}; " &
                   $"UPDATE {Q(t.Name)} SET {c} = (SELECT cur FROM __tsql_identity WHERE tbl = {n}) WHERE rowid = NEW.rowid; END;" &
                   $"CREATE TRIGGER {p}{Q("__identx_" & t.Name)} AFTER INSERT ON {Q(t.Name)} FOR EACH ROW WHEN NEW.{c} IS NOT NULL BEGIN " &
                   $"UPDATE __tsql_identity SET cur = CASE WHEN cur IS NULL OR (incr > 0 AND NEW.{c} > cur) OR (incr < 0 AND NEW.{c} < cur) THEN NEW.{c} ELSE cur END WHERE tbl = {n}; END;"
        End Function

        ''' <summary>The identity value last given in a table (IDENT_CURRENT, and @@IDENTITY after an INSERT).</summary>
        Public Function CurrentIdentity(s As Session, t As TableDef) As Object
            Dim p = If(t.Schema = "", "", Q(t.Schema) & ".")
            ' Before the first identity value is given, cur is still the NULL written by
            ' CreateTable, so this reads NULL, unlike SQL Server, where IDENT_CURRENT returns the
            ' seed then.
            Return s.Scalar($"SELECT cur FROM {p}__tsql_identity WHERE tbl = @n", "@n", t.Name)
        End Function

        Public Sub DropTable(s As Session, t As TableDef)
            Dim p = If(t.Schema = "", "", Q(t.Schema) & ".")
            s.Exec($"DROP TABLE {t.SqlName}; DELETE FROM {p}__tsql_columns WHERE tbl = {Lit(t.Name)}; DELETE FROM {p}__tsql_identity WHERE tbl = {Lit(t.Name)};" &
                   $"DELETE FROM {p}__tsql_objects WHERE name = {Lit(t.Name)} OR parent = {Lit(t.Name)};")
            Interlocked.Increment(Version)
        End Sub

        ''' <summary>True when the schema has an object (table, view, procedure, constraint...) of that name.</summary>
        Public Function ObjectExists(s As Session, schema As String, name As String) As Boolean
            Dim p = If(schema = "", "", Q(schema) & ".")
            If schema = "temp" Then EnsureMeta(s.Conn, "temp")
            Return s.Scalar($"SELECT count(*) FROM {p}sqlite_master WHERE name = @n COLLATE NOCASE AND type IN ('table','view')", "@n", name) > 0 OrElse
                   s.Scalar($"SELECT count(*) FROM {p}__tsql_objects WHERE name = @n", "@n", name) > 0
        End Function
    End Module
End Namespace
