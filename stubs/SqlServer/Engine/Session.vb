' Part of the SQL Server stand-in: the databases of the data folder, and one client's session (its SQLite connection,
' current database, transaction and its hold on the database for other sessions' writes, SET options).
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
        ' SQLite lets one connection write a file, SQL Server locks rows: while a transaction holds a database, a write of
        ' another session without one runs inside it as a guest (Executor.RunAsGuest), unless it touches rows the
        ' transaction wrote; a guest's write stands on its own, so it is run again when the transaction does not commit.
        Private Shared ReadOnly Holders As New Dictionary(Of String, Session)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>Held while a request of this session runs, or a guest uses its connection.</summary>
        Public ReadOnly Gate As New Object
        Public File As String
        Private ReadOnly Written As New HashSet(Of (String, Long))
        Public GuestRows As HashSet(Of (String, Long))
        Public ReadOnly Guests As New List(Of Action)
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
            File = f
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
        Public Function BeginTran() As Long
            If TranCount = 0 Then
                Exec("BEGIN IMMEDIATE")
                TranDescriptor = Threading.Interlocked.Increment(nextTran)
                hook = AddressOf Updated
                sqlite3_update_hook(Conn.Handle.DangerousGetHandle, hook, IntPtr.Zero)
                SyncLock Holders
                    Holders(File) = Me
                End SyncLock
            End If
            TranCount += 1
            Return TranDescriptor
        End Function
        Public Sub CommitTran()
            If TranCount = 0 Then Throw New SqlServerException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.", 16, 1)
            TranCount -= 1
            If TranCount > 0 Then Return
            Dim open = InSqliteTran
            If open Then Exec("COMMIT")
            EndHold(open)
        End Sub
        Public Sub RollbackTran()
            If TranCount = 0 Then Throw New SqlServerException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.", 16, 1)
            TranCount = 0
            If InSqliteTran Then Exec("ROLLBACK")
            EndHold(False)
            Threading.Interlocked.Increment(Catalog.Version)
        End Sub

        ''' <summary>The session whose transaction holds this session's database, when another one's does.</summary>
        Public Function Holder() As Session
            Dim h As Session = Nothing
            SyncLock Holders
                If File IsNot Nothing Then Holders.TryGetValue(File, h)
            End SyncLock
            Return If(h Is Me, Nothing, h)
        End Function
        ''' <summary>True while this session's transaction holds the file (a guest checks it again under Gate).</summary>
        Public Function Holds(f As String) As Boolean
            SyncLock Holders
                Dim h As Session = Nothing
                Return Holders.TryGetValue(f, h) AndAlso h Is Me AndAlso InSqliteTran
            End SyncLock
        End Function
        ''' <summary>True when a guest's rows are ones this session's transaction wrote.</summary>
        Public Function Conflicts(rows As HashSet(Of (String, Long))) As Boolean
            Return rows.Overlaps(Written)
        End Function

        ' The rows of the database's own tables the transaction (or a guest in it) writes, from SQLite's update hook.
        <Runtime.InteropServices.UnmanagedFunctionPointer(Runtime.InteropServices.CallingConvention.Cdecl)>
        Private Delegate Sub UpdateHook(v As IntPtr, type As Integer, db As IntPtr, table As IntPtr, rowid As Long)
        Private Declare Function sqlite3_update_hook Lib "e_sqlite3" (db As IntPtr, f As UpdateHook, v As IntPtr) As IntPtr
        Private hook As UpdateHook
        Private Declare Function sqlite3_is_interrupted Lib "e_sqlite3" (db As IntPtr) As Integer
        ''' <summary>True when the client cancelled the request (TdsConnection interrupts the connection).</summary>
        Public Function Interrupted() As Boolean
            Return sqlite3_is_interrupted(Conn.Handle.DangerousGetHandle) <> 0
        End Function
        Private Sub Updated(v As IntPtr, type As Integer, db As IntPtr, table As IntPtr, rowid As Long)
            If Runtime.InteropServices.Marshal.PtrToStringUTF8(db) <> "main" Then Return
            Dim t = Runtime.InteropServices.Marshal.PtrToStringUTF8(table)
            If t.StartsWith("__tsql_") Then Return
            If GuestRows IsNot Nothing Then GuestRows.Add((t, rowid)) Else If TranCount > 0 Then Written.Add((t, rowid))
        End Sub

        Private Sub EndHold(committed As Boolean)
            SyncLock Holders
                Dim h As Session = Nothing
                If File IsNot Nothing AndAlso Holders.TryGetValue(File, h) AndAlso h Is Me Then Holders.Remove(File)
            End SyncLock
            Written.Clear()
            Dim again = Guests.ToList
            Guests.Clear()
            If Not committed Then again.ForEach(Sub(g) g())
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

        ' Sessions end in bursts (a client's collector closes hundreds of connections it left open at once): their SQLite
        ' connections are closed one at a time: freeing hundreds together starved a new login's schema read past its timeout.
        Private Shared ReadOnly CloseLock As New Object

        Public Sub Dispose() Implements IDisposable.Dispose
            SyncLock Gate
                Try
                    If TranCount > 0 Then RollbackTran()
                Catch
                End Try
                SyncLock CloseLock
                    Conn?.Dispose()
                End SyncLock
            End SyncLock
        End Sub
    End Class
End Namespace
