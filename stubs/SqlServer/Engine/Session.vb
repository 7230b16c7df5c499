' Part of the SQL Server stand-in: the databases of the data folder, and one client's session (its SQLite connection,
' current database, transaction, SET options).
Namespace Engine
    Public Module Databases
        Public Folder As String
        Private ReadOnly CreateLock As New Object
        Public Const Ext As String = ".sqlite"

        Public Sub Init(folder As String)
            Databases.Folder = Path.GetFullPath(folder)
            Directory.CreateDirectory(Databases.Folder)
            For Each n In {"master", "tempdb", "model", "msdb"}
                If PathOf(n) Is Nothing Then Create(n)
            Next
        End Sub

        ''' <summary>The file of a database, or Nothing when there is none (names are case-insensitive).</summary>
        Public Function PathOf(name As String) As String
            Dim f = Path.Combine(Folder, name & Ext)
            If File.Exists(f) Then Return f
            For Each x In Directory.GetFiles(Folder, "*" & Ext)
                If String.Equals(Path.GetFileNameWithoutExtension(x), name, StringComparison.OrdinalIgnoreCase) Then Return x
            Next
            Return Nothing
        End Function
        Public Function All() As List(Of String)
            Return Directory.GetFiles(Folder, "*" & Ext).Select(Function(f) Path.GetFileNameWithoutExtension(f)).ToList
        End Function

        ''' <summary>CREATE DATABASE: a new SQLite file in WAL mode with the catalog tables.</summary>
        Public Sub Create(name As String)
            SyncLock CreateLock
                If PathOf(name) IsNot Nothing Then Throw New SqlServerException(1801, $"Database '{name}' already exists. Choose a different database name.", 16, 3)
                Dim f = Path.Combine(Folder, name & Ext)
                Using c = Session.OpenSqlite(f)
                    Catalog.EnsureMeta(c, "")
                End Using
            End SyncLock
        End Sub
    End Module

    Public Class Session
        Implements IDisposable
        Public Database As String = "master", LoginDatabase As String = "master"
        Public Conn As SqliteConnection
        Public TranCount As Integer
        Public TranDescriptor As Long
        Public NoCount As Boolean
        Public FmtOnly As Boolean
        Public BulkTarget As TableDef
        Public IdentityInsert As String
        Public LastIdentity As Object = DBNull.Value
        Public RowCount As Long
        Public LastError As Integer
        Public ReadOnly Spid As Integer
        Public ReadOnly TableCache As New Dictionary(Of String, TableDef)
        Public TableCacheVersion As Integer
        Private ReadOnly attached As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private Shared nextSpid As Integer = 50, nextTran As Long = 1

        Sub New()
            Spid = Threading.Interlocked.Increment(nextSpid)
        End Sub

        Public Shared Function OpenSqlite(file As String) As SqliteConnection
            Dim c As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = file, .Pooling = False, .DefaultTimeout = 60}.ToString)
            c.Open()
            Builtins.Register(c)
            Using cmd = c.CreateCommand
                cmd.CommandText = "PRAGMA busy_timeout = 60000; PRAGMA journal_mode = WAL; PRAGMA synchronous = NORMAL;"
                cmd.ExecuteNonQuery()
            End Using
            Return c
        End Function

        ''' <summary>Opens a database as the current one (login, USE); a missing one fails as SQL Server does.</summary>
        Public Sub UseDatabase(name As String)
            Dim f = Databases.PathOf(name)
            If f Is Nothing Then Throw New SqlServerException(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.", 16, 1, True)
            If TranCount > 0 AndAlso Conn IsNot Nothing Then Throw New SqlServerException(226, "USE statement not allowed within multi-statement transaction.", 16, 1, True)
            Conn?.Dispose()
            attached.Clear() : TableCache.Clear()
            Conn = OpenSqlite(f)
            Database = Path.GetFileNameWithoutExtension(f)
        End Sub

        ''' <summary>The SQLite schema a database name stands for: "" for the current one, else it is attached.</summary>
        Public Function SchemaOf(db As String) As String
            If String.IsNullOrEmpty(db) OrElse String.Equals(db, Database, StringComparison.OrdinalIgnoreCase) Then Return ""
            If String.Equals(db, "tempdb", StringComparison.OrdinalIgnoreCase) Then Return "temp"
            Dim a As String = Nothing
            If attached.TryGetValue(db, a) Then Return a
            Dim f = Databases.PathOf(db)
            If f Is Nothing Then Throw New SqlServerException(911, $"Database '{db}' does not exist. Make sure that the name is entered correctly.", 16, 1, True)
            If TranCount > 0 Then Throw New SqlServerException(40000, $"The stand-in cannot reach database '{db}' for the first time inside a transaction.", 16, 1, True)
            a = Path.GetFileNameWithoutExtension(f).ToLowerInvariant
            Exec($"ATTACH DATABASE {Catalog.Lit(f)} AS {Catalog.Q(a)}; PRAGMA {Catalog.Q(a)}.journal_mode = WAL;")
            attached(db) = a
            Return a
        End Function

        Public Function Command(sql As String, ParamArray args As Object()) As SqliteCommand
            Dim c = Conn.CreateCommand
            c.CommandText = sql
            For i = 0 To args.Length - 2 Step 2
                c.Parameters.AddWithValue(CStr(args(i)), If(args(i + 1), DBNull.Value))
            Next
            Return c
        End Function
        Public Function Query(sql As String, ParamArray args As Object()) As SqliteDataReader
            Return Command(sql, args).ExecuteReader
        End Function
        Public Function Scalar(sql As String, ParamArray args As Object()) As Object
            Using c = Command(sql, args)
                Return c.ExecuteScalar
            End Using
        End Function
        Public Function Exec(sql As String, ParamArray args As Object()) As Integer
            Try
                Using c = Command(sql, args)
                    Return c.ExecuteNonQuery
                End Using
            Catch ex As SqliteException
                Throw SqlServerException.FromSqlite(ex)
            End Try
        End Function

        ' ---- transactions (BEGIN/COMMIT/ROLLBACK TRAN and the TDS transaction manager both come here)
        ' As SQL Server's BEGIN TRAN locks nothing, SQLite's write lock is taken by the transaction's first statement
        ' (EnsureTran), so other connections may still write meanwhile (a voucher's edit deletes its lines on another).
        Private pendingBegin As Boolean
        Public Function BeginTran() As Long
            If TranCount = 0 Then
                pendingBegin = True
                TranDescriptor = Threading.Interlocked.Increment(nextTran)
            End If
            TranCount += 1
            Return TranDescriptor
        End Function
        Public Sub EnsureTran()
            If Not pendingBegin Then Return
            pendingBegin = False
            Exec("BEGIN IMMEDIATE")
        End Sub
        Public Sub CommitTran()
            If TranCount = 0 Then Throw New SqlServerException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.", 16, 1)
            TranCount -= 1
            If TranCount = 0 Then pendingBegin = False
            If TranCount = 0 AndAlso Not InSqliteTran Then Return
            If TranCount = 0 Then Exec("COMMIT")
        End Sub
        Public Sub RollbackTran()
            If TranCount = 0 Then Throw New SqlServerException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.", 16, 1)
            TranCount = 0 : pendingBegin = False
            If InSqliteTran Then Exec("ROLLBACK")
            Threading.Interlocked.Increment(Catalog.Version)
        End Sub

        ''' <summary>sp_reset_connection: back to the state after login (no transaction, temp tables, options).</summary>
        Public Sub Reset()
            If TranCount > 0 Then
                Try
                    RollbackTran()
                Catch
                    TranCount = 0
                End Try
            End If
            NoCount = False : FmtOnly = False : IdentityInsert = Nothing : BulkTarget = Nothing : LastIdentity = DBNull.Value
            UseDatabase(LoginDatabase)
        End Sub

        ''' <summary>False when SQLite ended the transaction itself (an interrupted or failed write rolls it back).</summary>
        Private ReadOnly Property InSqliteTran As Boolean
            Get
                Return SQLitePCL.raw.sqlite3_get_autocommit(Conn.Handle) = 0
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Try
                If TranCount > 0 Then Exec("ROLLBACK")
            Catch
            End Try
            Conn?.Dispose()
        End Sub
    End Class
End Namespace
