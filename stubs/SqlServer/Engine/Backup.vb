' Part of the SQL Server stand-in: databases as files — CREATE DATABASE ... ON PRIMARY (file names kept), DROP DATABASE,
' ALTER DATABASE ... MODIFY FILE, BACKUP DATABASE TO DISK (a copy of the SQLite file with the file list in
' __tsql_backup), RESTORE FILELISTONLY / DATABASE (WITH MOVE, REPLACE), DBCC CHECKDB and SHRINKDATABASE. A disk path
' 'C:\a\b.bak' names the file a/b.bak under the data folder. Logical and physical file names live in master's __tsql_files.

Namespace Engine
    Public Class DbFile
        Public Logical As String, Physical As String, Type As String
    End Class

    Public Module DatabaseFiles
        Private ReadOnly Lock As New Object

        Public Sub RegisterStandIn()
            Executor.BeforeStatement.Add(Function(x, st) x.RunDatabaseStatement(st))
        End Sub

        ''' <summary>A path the client names, on this machine: a drive or UNC path goes under the data folder.</summary>
        Public Function MapPath(p As String) As String
            p = p.Trim
            Dim m = Regex.Match(p, "^(?:[A-Za-z]:|\\\\[^\\/]+)?[\\/]")
            ' A drive letter or UNC server prefix is dropped, and the rest lands under the data
            ' folder. Other rooted paths, such as '/x', are kept as given. SQL Server uses every
            ' path as given on the server.
            If m.Success AndAlso m.Length > 1 Then p = p.Substring(m.Length) Else If Path.IsPathRooted(p) Then Return p
            Return Path.Combine(Databases.Folder, Path.Combine(p.Split({"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)))
        End Function

        Private Function Master() As SqliteConnection
            Dim c = Session.OpenSqlite(Databases.PathOf("master"))
            Using cmd = c.CreateCommand
                cmd.CommandText = "CREATE TABLE IF NOT EXISTS __tsql_files(db TEXT COLLATE NOCASE, ord INTEGER, logical TEXT, physical TEXT, type TEXT)"
                cmd.ExecuteNonQuery()
            End Using
            Return c
        End Function

        Private Function Defaults(db As String) As List(Of DbFile)
            Return New List(Of DbFile) From {New DbFile With {.Logical = db, .Physical = Path.Combine(Databases.Folder, db & ".mdf"), .Type = "D"},
                                             New DbFile With {.Logical = db & "_log", .Physical = Path.Combine(Databases.Folder, db & "_log.ldf"), .Type = "L"}}
        End Function

        ''' <summary>All databases' files (a database without rows has the default ones).</summary>
        Private Function AllFiles() As Dictionary(Of String, List(Of DbFile))
            Dim r As New Dictionary(Of String, List(Of DbFile))(StringComparer.OrdinalIgnoreCase)
            SyncLock Lock
                Using c = Master(), cmd = c.CreateCommand
                    cmd.CommandText = "SELECT db, logical, physical, type FROM __tsql_files ORDER BY db, ord"
                    Using rd = cmd.ExecuteReader
                        While rd.Read
                            If Not r.ContainsKey(rd.GetString(0)) Then r(rd.GetString(0)) = New List(Of DbFile)
                            r(rd.GetString(0)).Add(New DbFile With {.Logical = rd.GetString(1), .Physical = rd.GetString(2), .Type = rd.GetString(3)})
                        End While
                    End Using
                End Using
            End SyncLock
            Return r
        End Function

        Public Function FilesOf(db As String) As List(Of DbFile)
            Dim r As List(Of DbFile) = Nothing
            Return If(AllFiles.TryGetValue(db, r), r, Defaults(db))
        End Function

        ''' <summary>Keeps a database's files (Nothing: forgets them, as DROP DATABASE does).</summary>
        Public Sub SetFiles(db As String, files As List(Of DbFile))
            SyncLock Lock
                Using c = Master(), cmd = c.CreateCommand
                    cmd.CommandText = "DELETE FROM __tsql_files WHERE db = @d"
                    cmd.Parameters.AddWithValue("@d", db)
                    cmd.ExecuteNonQuery()
                    For i = 0 To If(files Is Nothing, 0, files.Count) - 1
                        cmd.CommandText = "INSERT INTO __tsql_files VALUES (@d, @o, @l, @p, @t)"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@d", db) : cmd.Parameters.AddWithValue("@o", i) : cmd.Parameters.AddWithValue("@l", files(i).Logical)
                        cmd.Parameters.AddWithValue("@p", files(i).Physical) : cmd.Parameters.AddWithValue("@t", files(i).Type)
                        cmd.ExecuteNonQuery()
                    Next
                End Using
            End SyncLock
        End Sub

        ''' <summary>The databases in database_id order (master, tempdb, model, msdb, then by creation).</summary>
        Public Function List() As List(Of (Name As String, Id As Integer, Created As Date, FileName As String))
            Dim sys = {"master", "tempdb", "model", "msdb"}
            Dim files = AllFiles()
            Dim names = Databases.All.OrderBy(Function(n) If(Array.IndexOf(sys, n.ToLowerInvariant) < 0, 9, Array.IndexOf(sys, n.ToLowerInvariant))).
                ThenBy(Function(n) File.GetCreationTime(Databases.PathOf(n))).ThenBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToList
            ' database_id is the position in this order, counted afresh on each call, so dropping
            ' a database renumbers those after it; SQL Server keeps each database's id.
            Return names.Select(Function(n, i)
                                    Dim f As List(Of DbFile) = Nothing
                                    If Not files.TryGetValue(n, f) Then f = Defaults(n)
                                    Return (n, i + 1, File.GetCreationTime(Databases.PathOf(n)), f.First(Function(x) x.Type = "D").Physical)
                                End Function).ToList
        End Function
    End Module

    Partial Public Class Executor
        Private Sub Info(number As Integer, text As String)
            Sink.Message(New SqlServerException(number, text, 0, 1), False)
        End Sub

        ''' <summary>A BACKUP/RESTORE failure: its own error, then SQL Server's "terminating abnormally".</summary>
        Private Function Abnormal(what As String, number As Integer, text As String, Optional cls As Byte = 16) As SqlServerException
            Sink.Message(New SqlServerException(number, text, cls, 1), True)
            Return New SqlServerException(3013, $"{what} is terminating abnormally.", 16, 1)
        End Function

        Private Function NameOf_(v As IdentifierOrValueExpression) As String
            Return If(v.Identifier?.Value, Conversions.ToText(Eval(v.ValueExpression, SqlType.NVarChar(128))))
        End Function

        Private Function DeviceFile(devices As IList(Of DeviceInfo)) As String
            Dim d = devices.FirstOrDefault
            ' Only the first device is used, and only a disk device. Further devices are ignored
            ' rather than striped, as SQL Server would do.
            If d Is Nothing OrElse d.DeviceType <> DeviceType.Disk OrElse d.PhysicalDevice Is Nothing Then Throw SqlServerException.Unsupported("this backup device")
            Return DatabaseFiles.MapPath(Conversions.ToText(Eval(d.PhysicalDevice, SqlType.NVarChar(260))))
        End Function

        ''' <summary>The database a backup file holds and its files; Nothing when the file is no backup.</summary>
        Private Shared Function ReadBackup(file As String) As (Db As String, Files As List(Of DbFile))
            Try
                Using c As New SqliteConnection($"Data Source={file};Mode=ReadOnly;Pooling=False"), cmd = c.CreateCommand
                    c.Open()
                    cmd.CommandText = "SELECT db, logical, physical, type FROM __tsql_backup ORDER BY ord"
                    Dim r = (Db:=CStr(Nothing), Files:=New List(Of DbFile))
                    Using rd = cmd.ExecuteReader
                        While rd.Read
                            r.Db = rd.GetString(0)
                            r.Files.Add(New DbFile With {.Logical = rd.GetString(1), .Physical = rd.GetString(2), .Type = rd.GetString(3)})
                        End While
                    End Using
                    Return If(r.Db Is Nothing, Nothing, r)
                End Using
            Catch ex As SqliteException
                Return Nothing
            End Try
        End Function

        Friend Function RunDatabaseStatement(st As TSqlStatement) As Boolean
            Select Case True
                Case TypeOf st Is CreateDatabaseStatement
                    Dim c = CType(st, CreateDatabaseStatement)
                    If c.FileGroups.Count = 0 AndAlso c.LogOn.Count = 0 Then Return False
                    Dim name = c.DatabaseName.Value
                    Databases.Create(name)
                    ' FILENAME is only recorded, and SIZE, MAXSIZE and FILEGROWTH are not read.
                    ' The data stays in the file under the data folder, whereas SQL Server creates
                    ' the files at the named paths.
                    Dim spec = Function(f As FileDeclaration, type As String) As DbFile
                                   Dim n = f.Options.OfType(Of NameFileDeclarationOption).FirstOrDefault(Function(o) Not o.IsNewName)
                                   Dim p = f.Options.OfType(Of FileNameFileDeclarationOption).FirstOrDefault
                                   Return New DbFile With {.Type = type, .Logical = If(n?.LogicalFileName.Value, name & If(type = "L", "_log", "")),
                                                           .Physical = If(p Is Nothing, Path.Combine(Databases.Folder, name & If(type = "L", "_log.ldf", ".mdf")), Conversions.ToText(Eval(p.OSFileName, SqlType.NVarChar(260))))}
                               End Function
                    Dim files = c.FileGroups.SelectMany(Function(g) g.FileDeclarations).Select(Function(f) spec(f, "D")).Concat(c.LogOn.Select(Function(f) spec(f, "L"))).ToList
                    If Not files.Any(Function(f) f.Type = "D") Then files.Insert(0, DatabaseFiles.FilesOf(name)(0))
                    If Not files.Any(Function(f) f.Type = "L") Then files.Add(DatabaseFiles.FilesOf(name)(1))
                    DatabaseFiles.SetFiles(name, files)
                Case TypeOf st Is DropDatabaseStatement
                    Dim d = CType(st, DropDatabaseStatement)
                    For Each id In d.Databases
                        Dim f = Databases.PathOf(id.Value)
                        If f Is Nothing Then
                            If d.IsIfExists Then Continue For
                            Throw New SqlServerException(3701, $"Cannot drop the database '{id.Value}', because it does not exist or you do not have permission.", 11, 1)
                        End If
                        If {"master", "tempdb", "model", "msdb"}.Contains(id.Value.ToLowerInvariant) Then Throw New SqlServerException(3708, $"Cannot drop the database '{id.Value}' because it is a system database.", 16, 1)
                        ' Only this session's current database counts as in use; SQL Server also
                        ' refuses while any other connection uses it. RESTORE below checks use the
                        ' same way.
                        If String.Equals(S.Database, id.Value, StringComparison.OrdinalIgnoreCase) Then Throw New SqlServerException(3702, $"Cannot drop database ""{id.Value}"" because it is currently in use.", 16, 4)
                        For Each x In {f, f & "-wal", f & "-shm"}
                            If File.Exists(x) Then File.Delete(x)
                        Next
                        DatabaseFiles.SetFiles(id.Value, Nothing)
                    Next
                Case TypeOf st Is AlterDatabaseModifyFileStatement
                    Dim a = CType(st, AlterDatabaseModifyFileStatement)
                    Dim name = If(a.UseCurrent, S.Database, a.DatabaseName.Value)
                    If Databases.PathOf(name) Is Nothing Then Throw New SqlServerException(5011, $"User does not have permission to alter database '{name}', the database does not exist, or the database is not in a state that allows access checks.", 14, 5)
                    Dim files = DatabaseFiles.FilesOf(name)
                    Dim opts = a.FileDeclaration.Options
                    Dim logical = opts.OfType(Of NameFileDeclarationOption).FirstOrDefault(Function(o) Not o.IsNewName)?.LogicalFileName.Value
                    Dim f = files.Find(Function(x) String.Equals(x.Logical, logical, StringComparison.OrdinalIgnoreCase))
                    If f Is Nothing Then Throw New SqlServerException(5041, $"MODIFY FILE failed. File '{logical}' does not exist.", 16, 1)
                    Dim newName = opts.OfType(Of NameFileDeclarationOption).FirstOrDefault(Function(o) o.IsNewName)
                    If newName IsNot Nothing Then f.Logical = newName.LogicalFileName.Value : Info(5021, $"The file name '{f.Logical}' has been set.")
                    Dim fn = opts.OfType(Of FileNameFileDeclarationOption).FirstOrDefault
                    If fn IsNot Nothing Then
                        f.Physical = Conversions.ToText(Eval(fn.OSFileName, SqlType.NVarChar(260)))
                        Info(5058, $"The file ""{f.Logical}"" has been modified in the system catalog. The new path will be used the next time the database is started.")
                    End If
                    DatabaseFiles.SetFiles(name, files)
                Case TypeOf st Is BackupDatabaseStatement
                    Backup(CType(st, BackupDatabaseStatement))
                Case TypeOf st Is RestoreStatement
                    If Restore(CType(st, RestoreStatement)) Then Return True
                Case TypeOf st Is DbccStatement
                    Return Dbcc(CType(st, DbccStatement))
                Case Else
                    Return False
            End Select
            Sink.StatementDone(0, False, False)
            Return True
        End Function

        Private Sub Backup(b As BackupDatabaseStatement)
            Const what = "BACKUP DATABASE"
            If S.TranCount > 0 Then Throw Abnormal(what, 3021, "Cannot perform a backup or restore operation within a transaction.")
            Dim name = NameOf_(b.DatabaseName)
            Dim src = Databases.PathOf(name)
            If src Is Nothing Then Throw Abnormal(what, 911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.")
            name = Path.GetFileNameWithoutExtension(src)
            Dim dest = DeviceFile(b.Devices)
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(dest))
                ' An existing backup file is deleted, so each BACKUP replaces it, and the WITH
                ' options are not read. SQL Server by default (NOINIT) appends a new backup set.
                If File.Exists(dest) Then File.Delete(dest)
                Using c = Session.OpenSqlite(src), cmd = c.CreateCommand
                    cmd.CommandText = "VACUUM INTO @d"
                    cmd.Parameters.AddWithValue("@d", dest)
                    cmd.ExecuteNonQuery()
                End Using
                Dim files = DatabaseFiles.FilesOf(name)
                Using c As New SqliteConnection($"Data Source={dest};Pooling=False"), cmd = c.CreateCommand
                    c.Open()
                    cmd.CommandText = "PRAGMA journal_mode = DELETE; CREATE TABLE __tsql_backup(db TEXT, ord INTEGER, logical TEXT, physical TEXT, type TEXT, taken TEXT)"
                    cmd.ExecuteNonQuery()
                    For i = 0 To files.Count - 1
                        cmd.CommandText = $"INSERT INTO __tsql_backup VALUES ({Catalog.Lit(name)}, {i}, {Catalog.Lit(files(i).Logical)}, {Catalog.Lit(files(i).Physical)}, {Catalog.Lit(files(i).Type)}, datetime('now'))"
                        cmd.ExecuteNonQuery()
                    Next
                End Using
                Dim pages = New FileInfo(dest).Length \ 8192 + 1
                Info(4035, $"Processed {pages} pages for database '{name}', file '{files(0).Logical}' on file 1.")
                Info(4035, $"Processed 1 pages for database '{name}', file '{files.Last.Logical}' on file 1.")
                ' Time and rate are fixed, and the log always counts 1 page, where SQL Server
                ' reports measured values.
                Info(3014, $"BACKUP DATABASE successfully processed {pages + 1} pages in 0.010 seconds ({(pages + 1) * 8 / 1024 / 0.01:0.000} MB/sec).")
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is SqliteException
                ' The message always says operating system error 5, whatever the failure was.
                Throw Abnormal(what, 3201, $"Cannot open backup device '{dest}'. Operating system error 5({ex.Message}).")
            End Try
        End Sub

        ''' <summary>RESTORE FILELISTONLY (True: it sent its rows) and RESTORE DATABASE.</summary>
        Private Function Restore(r As RestoreStatement) As Boolean
            Dim what = If(r.Kind = RestoreStatementKind.FileListOnly, "RESTORE FILELIST", "RESTORE DATABASE")
            If r.Kind <> RestoreStatementKind.FileListOnly AndAlso r.Kind <> RestoreStatementKind.Database Then Throw SqlServerException.Unsupported("this RESTORE")
            If S.TranCount > 0 Then Throw Abnormal(what, 3021, "Cannot perform a backup or restore operation within a transaction.")
            Dim bak = DeviceFile(r.Devices)
            If Not File.Exists(bak) Then Throw Abnormal(what, 3201, $"Cannot open backup device '{bak}'. Operating system error 2(The system cannot find the file specified.).")
            Dim meta = ReadBackup(bak)
            If meta.Db Is Nothing Then Throw Abnormal(what, 3241, $"The media family on device '{bak}' is incorrectly formed. SQL Server cannot process this media family.")
            If r.Kind = RestoreStatementKind.FileListOnly Then
                ' These are seven columns, against SQL Server's much longer FILELISTONLY result.
                ' The data file's Size is the whole backup file's length, the log's is fixed at
                ' 8192, and MaxSize is a constant.
                Sink.Columns({("LogicalName", SqlType.NVarChar(128)), ("PhysicalName", SqlType.NVarChar(260)), ("Type", New SqlType("char", 1)), ("FileGroupName", SqlType.NVarChar(128)),
                              ("Size", SqlType.Dec(20, 0)), ("MaxSize", SqlType.Dec(20, 0)), ("FileId", SqlType.BigInt)}.Select(Function(c) New ResultColumn With {.Name = c.Item1, .Type = c.Item2}).ToList)
                Dim size = New FileInfo(bak).Length
                For i = 0 To meta.Files.Count - 1
                    Dim f = meta.Files(i)
                    Sink.Row({f.Logical, f.Physical, f.Type, If(f.Type = "D", CObj("PRIMARY"), DBNull.Value), CDec(If(f.Type = "D", size, 8192)), 35184372080640D, CLng(i + 1)})
                Next
                Done(meta.Files.Count)
                Return True
            End If
            Dim name = NameOf_(r.DatabaseName)
            Dim replace = r.Options.Any(Function(o) o.OptionKind = RestoreOptionKind.Replace)
            For Each m In r.Options.OfType(Of MoveRestoreOption)
                Dim l = Conversions.ToText(Eval(m.LogicalFileName, SqlType.NVarChar(128)))
                Dim f = meta.Files.Find(Function(x) String.Equals(x.Logical, l, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then Throw Abnormal(what, 3234, $"Logical file '{l}' is not part of database '{name}'. Use RESTORE FILELISTONLY to list the logical file names.")
                ' WITH MOVE only changes the recorded physical name. The restored data still goes
                ' to the file under the data folder, while SQL Server writes to the moved paths.
                f.Physical = Conversions.ToText(Eval(m.OSFileName, SqlType.NVarChar(260)))
            Next
            Dim existing = Databases.PathOf(name)
            If existing IsNot Nothing AndAlso Not replace AndAlso Not String.Equals(meta.Db, name, StringComparison.OrdinalIgnoreCase) Then
                Throw Abnormal(what, 3154, $"The backup set holds a backup of a database other than the existing '{name}' database.")
            End If
            If String.Equals(S.Database, name, StringComparison.OrdinalIgnoreCase) Then Throw Abnormal(what, 3101, "Exclusive access could not be obtained because the database is in use.")
            Dim target = If(existing, Path.Combine(Databases.Folder, name & Databases.Ext))
            Dim tmp = target & ".restoring"
            File.Copy(bak, tmp, True)
            Using c As New SqliteConnection($"Data Source={tmp};Pooling=False"), cmd = c.CreateCommand
                c.Open()
                cmd.CommandText = "DROP TABLE __tsql_backup"
                cmd.ExecuteNonQuery()
            End Using
            For Each x In {target & "-wal", target & "-shm"}
                If File.Exists(x) Then File.Delete(x)
            Next
            File.Move(tmp, target, True)
            DatabaseFiles.SetFiles(name, meta.Files)
            Dim pages = New FileInfo(target).Length \ 8192 + 1
            Info(4035, $"Processed {pages} pages for database '{name}', file '{meta.Files(0).Logical}' on file 1.")
            Info(4035, $"Processed 1 pages for database '{name}', file '{meta.Files.Last.Logical}' on file 1.")
            Info(3014, $"RESTORE DATABASE successfully processed {pages + 1} pages in 0.010 seconds ({(pages + 1) * 8 / 1024 / 0.01:0.000} MB/sec).")
            Return False
        End Function

        Private Function Dbcc(d As DbccStatement) As Boolean
            If d.Command <> DbccCommand.CheckDB AndAlso d.Command <> DbccCommand.ShrinkDatabase Then Return False
            Dim lits = d.Literals.Select(Function(l) Translator.TextOf(l.Value).Trim("'"c, "["c, "]"c)).ToList
            Dim name = If(lits.Count = 0 OrElse lits(0) = "0", S.Database, lits(0))
            Dim db = DatabaseFiles.List.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If db.Name Is Nothing Then Throw New SqlServerException(2520, $"Could not find database '{name}'. The database either does not exist, or was dropped before a statement tried to use it. Verify if the database exists by querying the sys.databases catalog view.", 16, 1)
            If d.Command = DbccCommand.CheckDB Then
                ' Any REPAIR option is refused with 7919, whatever the database's access mode.
                If lits.Skip(1).Any(Function(l) l.StartsWith("REPAIR", StringComparison.OrdinalIgnoreCase)) Then Throw New SqlServerException(7919, "Repair statement not processed. Database needs to be in single user mode.", 16, 1)
                Dim bad = 0
                Using c = Session.OpenSqlite(Databases.PathOf(db.Name)), cmd = c.CreateCommand
                    cmd.CommandText = "PRAGMA quick_check"
                    Using rd = cmd.ExecuteReader
                        While rd.Read
                            If rd.GetString(0) <> "ok" Then bad += 1
                        End While
                    End Using
                End Using
                ' Allocation errors are always 0, and consistency errors count the quick_check
                ' rows other than 'ok'. SQL Server's CHECKDB also lists messages per object unless
                ' NO_INFOMSGS is given.
                Dim text = $"CHECKDB found 0 allocation errors and {bad} consistency errors in database '{db.Name}'."
                If d.Options.Any(Function(o) o.OptionKind = DbccOptionKind.TableResults) Then
                    Sink.Columns({("Error", SqlType.Int), ("Level", SqlType.Int), ("State", SqlType.Int), ("MessageText", SqlType.VarChar(7000)), ("RepairLevel", SqlType.NVarChar(22)), ("Status", SqlType.Int), ("DbId", SqlType.Int)}.
                                 Select(Function(c) New ResultColumn With {.Name = c.Item1, .Type = c.Item2}).ToList)
                    Sink.Row({8989, 10, 1, text, DBNull.Value, 0, db.Id})
                    Done(1)
                    Return True
                End If
                If Not d.Options.Any(Function(o) o.OptionKind = DbccOptionKind.NoInfoMessages) Then Info(8989, text)
            Else
                If S.TranCount = 0 Then
                    Using c = Session.OpenSqlite(Databases.PathOf(db.Name)), cmd = c.CreateCommand
                        cmd.CommandText = "VACUUM"
                        cmd.ExecuteNonQuery()
                    End Using
                End If
                Dim pages = CInt(New FileInfo(Databases.PathOf(db.Name)).Length \ 8192)
                ' There is one row, for file 1 only, with MinimumSize fixed at 128 and the used
                ' and estimated pages equal to the current size. SQL Server returns a row per
                ' shrunk file.
                Sink.Columns({"DbId", "FileId", "CurrentSize", "MinimumSize", "UsedPages", "EstimatedPages"}.Select(Function(c) New ResultColumn With {.Name = c, .Type = SqlType.Int}).ToList)
                Sink.Row({db.Id, 1, pages, 128, pages, pages})
                Done(1)
            End If
            Info(2528, "DBCC execution completed. If DBCC printed error messages, contact your system administrator.")
            If d.Command = DbccCommand.CheckDB Then Sink.StatementDone(0, False, False)
            Return True
        End Function
    End Class
End Namespace
