' Part of the SQL Server stand-in: one client connection speaking TDS 7.x (PRELOGIN, LOGIN7, SQL batch, RPC,
' transaction manager, attention) on its own thread; the statements go to the engine (Engine.Executor).

Namespace Tds
    Public Class TdsConnection
        Implements IResultSink

        Private ReadOnly client As TcpClient
        Private ReadOnly net As NetworkStream
        Private ReadOnly w As PacketWriter
        Private ReadOnly session As New Session
        Private inRpc As Boolean
        Private pendingDone As Boolean, pendingStatus As Integer, pendingCount As Long, pendingCmd As Integer
        Private rowsSent As Boolean
                Private cols As IList(Of ResultColumn)

        Sub New(c As TcpClient)
            client = c
            client.NoDelay = True
            net = c.GetStream
            w = New PacketWriter(net) With {.Spid = session.Spid}
        End Sub

        Public Sub Run()
            Try
                Do
                    Dim type, status As Byte
                    Dim msg = ReadMessage(type, status)
                    If msg Is Nothing Then Exit Do
                    SyncLock session.Gate   ' another session's write may run in this one's transaction meanwhile (Executor.RunAsGuest)
                        If (status And 8) <> 0 Then session.Reset()     ' RESETCONNECTION: a pooled connection taken again
                        Select Case type
                            ' The client's PRELOGIN message is never read here: the same fixed
                            ' reply goes out every time, with encryption and MARS off, whereas SQL
                            ' Server answers according to the options the client sent.
                            Case &H12 : PreLogin()
                            Case &H10 : If Not Login(New TdsReader(msg)) Then Exit Do
                            Case &H1 : Batch(New TdsReader(msg))
                            Case &H3 : Rpc(New TdsReader(msg))
                            Case &HE : TransactionManager(New TdsReader(msg))
                            Case &H7 : BulkLoad(New TdsReader(msg))
                            Case &H6 : WriteDone(&HFD, &H20, 0) : w.SendAll()
                            Case Else : Exit Do
                        End Select
                    End SyncLock
                Loop
            Catch ex As IOException
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            Catch ex As Exception
                Console.Error.WriteLine($"spid {session.Spid}: {ex}")
            Finally
                session.Dispose()
                client.Close()
            End Try
        End Sub

        ''' <summary>Reads a whole request message (its packets up to end-of-message); Nothing when the client has gone.</summary>
        Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
            Dim ms As New MemoryStream
            Dim h(7) As Byte
            Do
                If Not ReadFull(h, 8) Then Return Nothing
                If ms.Length = 0 Then type = h(0) : status = h(1)
                Dim len = (CInt(h(2)) << 8) Or h(3)
                Dim body(len - 9) As Byte
                If len > 8 AndAlso Not ReadFull(body, len - 8) Then Return Nothing
                ms.Write(body, 0, body.Length)
                If (h(1) And 1) <> 0 Then Return ms.ToArray
            Loop
        End Function

        Private Function ReadFull(b As Byte(), n As Integer) As Boolean
            Dim p = 0
            While p < n
                Dim k = net.Read(b, p, n - p)
                If k <= 0 Then Return False
                p += k
            End While
            Return True
        End Function

        ' ---------------------------------------------------------------- login
        Private Sub PreLogin()
            ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator
            Dim opts = {(0, New Byte() {15, 0, 7, 208, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {}), (4, New Byte() {0})}
            Dim off = opts.Length * 5 + 1
            For Each o In opts
                w.B(o.Item1) : w.B(off >> 8) : w.B(off) : w.B(o.Item2.Length >> 8) : w.B(o.Item2.Length)
                off += o.Item2.Length
            Next
            w.B(&HFF)
            For Each o In opts
                w.Bytes(o.Item2)
            Next
            w.SendAll()
        End Sub

        Private Function Login(r As TdsReader) As Boolean
            Dim field = Function(at As Integer)
                            Dim off = BitConverter.ToUInt16(r.Buf, at), len = BitConverter.ToUInt16(r.Buf, at + 2)
                            Return Encoding.Unicode.GetString(r.Buf, off, len * 2)
                        End Function
            Dim packetSize = BitConverter.ToInt32(r.Buf, 8)
            Dim user = field(40), db = field(68)
            ' Only the user name is checked: any password is accepted for sa and every other login
            ' is refused, while SQL Server verifies the password and accepts any valid login.
            If user.Trim = "" OrElse Not user.Equals("sa", StringComparison.OrdinalIgnoreCase) Then
                Message(New SqlServerException(18456, $"Login failed for user '{user}'.", 14, 1), True)
                WriteDone(&HFD, 2, 0) : w.SendAll()
                Return False
            End If
            Try
                session.UseDatabase(If(db = "", "master", db))
                session.LoginDatabase = session.Database
            Catch ex As SqlServerException
                Message(New SqlServerException(4060, $"Cannot open database ""{db}"" requested by the login. The login failed.", 11, 1), True)
                Message(New SqlServerException(18456, $"Login failed for user '{user}'.", 14, 1), True)
                WriteDone(&HFD, 2, 0) : w.SendAll()
                Return False
            End Try
            DatabaseChanged(session.Database, "master")
            Message(New SqlServerException(5701, $"Changed database context to '{session.Database}'.", 0, 2), False)
            Dim env As New TdsBuffer
            ' Every login gets this same collation and the us_english language, whatever the
            ' database's collation or the language asked for in LOGIN7; SQL Server reports the
            ' database's own collation and honors the requested language.
            env.B(7) : env.B(5) : env.Bytes(Collation) : env.B(0)
            w.LengthToken(&HE3, env)
            EnvString(2, "us_english", "")
            Message(New SqlServerException(5703, "Changed language setting to us_english.", 0, 1), False)
            Dim ack As New TdsBuffer
            ack.B(1) : ack.Bytes({&H74, 0, 0, 4}) : ack.BVarChar("Microsoft SQL Server") : ack.Bytes({15, 0, 7, 208})
            w.LengthToken(&HAD, ack)
            Dim size = If(packetSize <= 0, 4096, Math.Min(32767, Math.Max(512, packetSize)))
            EnvString(4, size.ToString, "4096")
            WriteDone(&HFD, 0, 0)
            w.SendAll()
            w.PacketSize = size
            Return True
        End Function

        Private Sub EnvString(type As Integer, newValue As String, oldValue As String)
            Dim env As New TdsBuffer
            env.B(type) : env.BVarChar(newValue) : env.BVarChar(oldValue)
            w.LengthToken(&HE3, env)
        End Sub

        ' ---------------------------------------------------------------- requests
        Private watch As Threading.Timer

        Private Sub BeginRequest(rpc As Boolean)
            inRpc = rpc : pendingDone = False
            watch = New Threading.Timer(AddressOf WatchAttention, Nothing, 250, 250)
        End Sub

        ''' <summary>While a request runs: an attention packet from the client interrupts SQLite; the main loop acknowledges it after.</summary>
        Private Sub WatchAttention(state As Object)
            Try
                If session.Conn Is Nothing OrElse Not client.Client.Poll(0, SelectMode.SelectRead) Then Return
                Dim b(0) As Byte
                ' data waiting and it is an attention, or the client has gone (readable with nothing to read)
                If client.Available = 0 OrElse (client.Client.Receive(b, 0, 1, SocketFlags.Peek) = 1 AndAlso b(0) = 6) Then
                    SQLitePCL.raw.sqlite3_interrupt(session.Conn.Handle)
                End If
            Catch
            End Try
        End Sub

        Private Sub StopWatch()
            watch?.Dispose() : watch = Nothing
        End Sub

        Private Sub EndRequest()
            StopWatch()
            If pendingDone Then FlushDone(False) Else WriteDone(&HFD, 0, 0)
            w.SendAll()
        End Sub

        Private Sub Batch(r As TdsReader)
            r.SkipAllHeaders()
            Dim text = Encoding.Unicode.GetString(r.Buf, r.Pos, r.Buf.Length - r.Pos)
            BeginRequest(False)
            Try
                Dim ex As New Executor(session, Me)
                ex.RunBatch(text)
            Catch e As SqlServerException
                Message(e, True) : StatementDone(0, False, True)
            Catch e As Exception When Not TypeOf e Is IOException
                Console.Error.WriteLine($"spid {session.Spid}: {e}")
                Message(New SqlServerException(50000, "The SQL Server stand-in failed on this batch: " & e.Message, 16, 1), True) : StatementDone(0, False, True)
            End Try
            EndRequest()
        End Sub

        ''' <summary>
        ''' Only procedure ID 10 has a name here, so the other special procedure IDs that SQL Server
        ''' defines reach the executor as sp_procid_ followed by the number.
        ''' </summary>
        Private Shared ReadOnly ProcIds As New Dictionary(Of Integer, String) From {{10, "sp_executesql"}}

        Private Sub Rpc(r As TdsReader)
            r.SkipAllHeaders()
            BeginRequest(True)
            While Not r.AtEnd
                Dim name As String = Nothing, nl = r.U16()
                If nl = &HFFFF Then
                    Dim id = r.U16()
                    If Not ProcIds.TryGetValue(id, name) Then name = "sp_procid_" & id
                Else
                    name = r.Chars(nl)
                End If
                ' The flags are skipped, so options such as recompile or no-metadata have no
                ' effect in this stub, unlike in SQL Server.
                r.U16()   ' option flags
                Dim args As New List(Of ProcArg)
                Dim bad As SqlServerException = Nothing
                While Not r.AtEnd AndAlso r.Buf(r.Pos) <> &H80 AndAlso r.Buf(r.Pos) <> &HFF AndAlso r.Buf(r.Pos) <> &HFE
                    Dim a As New ProcArg With {.Name = r.BVarChar()}
                    a.IsOutput = (r.B() And 1) <> 0
                    Try
                        a.Value = ReadParam(r, a.Type)
                    Catch ex As SqlServerException
                        bad = ex : r.Pos = r.Buf.Length
                    End Try
                    args.Add(a)
                End While
                If Not r.AtEnd Then r.B()
                Dim rc = -6
                If bad IsNot Nothing Then
                    Message(bad, True) : StatementDone(0, False, True)
                Else
                    rc = New Executor(session, Me).RunRpc(name, args)
                End If
                FlushDone(True)
                w.B(&H79) : w.I32(rc)
                For i = 0 To args.Count - 1
                    Dim a = args(i)
                    If Not a.IsOutput Then Continue For
                    Dim t = If(a.Type, SqlType.NVarChar(4000))
                    w.B(&HAC) : w.U16(i) : w.BVarChar(a.Name) : w.B(1) : w.I32(0) : w.U16(1)
                    WriteTypeInfo(w, t)
                    WriteValue(w, t, If(TypeOf a.Value Is DBNull, a.Value, Conversions.Convert(a.Value, t)))
                Next
                WriteDone(&HFE, If(r.AtEnd, 0, 1), 0)
            End While
            StopWatch()
            w.SendAll()
        End Sub

        ''' <summary>The rows SqlBulkCopy sends after INSERT BULK: COLMETADATA, ROW tokens, DONE.</summary>
        Private Sub BulkLoad(r As TdsReader)
            BeginRequest(False)
            Try
                Dim names As New List(Of String), types As New List(Of WireType), rows As New List(Of Object())
                While Not r.AtEnd
                    Dim tok = r.B()
                    Select Case tok
                        Case &H81
                            Dim n = r.U16()
                            If n = &HFFFF Then n = 0
                            For i = 1 To n
                                r.I32() : r.U16()
                                Dim wt = ReadTypeInfo(r)
                                If wt.Tt = &H22 OrElse wt.Tt = &H23 OrElse wt.Tt = &H63 Then
                                    For p = 1 To r.B() : r.Chars(r.U16()) : Next
                                End If
                                types.Add(wt) : names.Add(r.BVarChar())
                            Next
                        Case &HD1, &HD2
                            Dim nulls As Byte() = If(tok = &HD2, r.Bytes((types.Count + 7) \ 8), Nothing)
                            Dim row(types.Count - 1) As Object
                            For i = 0 To types.Count - 1
                                row(i) = If(nulls IsNot Nothing AndAlso (nulls(i \ 8) And (1 << (i Mod 8))) <> 0, DBNull.Value, ReadValue(r, types(i), True))
                            Next
                            rows.Add(row)
                        Case Else
                            Exit While
                    End Select
                End While
                Dim count = New Executor(session, Me).BulkLoad(names, rows)
                StatementDone(count, True, False)
            Catch ex As SqlServerException
                Message(ex, True) : StatementDone(0, False, True)
            End Try
            session.BulkTarget = Nothing
            EndRequest()
        End Sub

        Private Sub TransactionManager(r As TdsReader)
            r.SkipAllHeaders()
            BeginRequest(False)
            ' Only the request type is read. The isolation level and transaction name that follow
            ' a begin request, and the begin-new-transaction flag of commit and rollback, are
            ' ignored here, whereas SQL Server applies them.
            Dim kind = r.U16()
            Try
                Select Case kind
                    Case 5
                        Dim d = session.BeginTran()
                        TransactionChanged(8, d)
                    Case 7
                        Dim d = session.TranDescriptor
                        If session.TranCount > 0 Then session.TranCount = 1
                        session.CommitTran()
                        TransactionChanged(9, d)
                    Case 8
                        Dim d = session.TranDescriptor
                        If session.TranCount > 0 Then session.RollbackTran()
                        TransactionChanged(10, d)
                    ' A save-transaction request does nothing here and sets no savepoint, while
                    ' SQL Server creates one.
                    Case 9
                    Case Else
                        Throw New SqlServerException(40000, $"Transaction manager request {kind} is not supported by the stand-in.", 16, 1)
                End Select
            Catch ex As SqlServerException
                Message(ex, True) : StatementDone(0, False, True)
            End Try
            EndRequest()
        End Sub

        ' ---------------------------------------------------------------- tokens
        ''' <summary>DONE, DONEPROC or DONEINPROC; SqlClient counts rows affected only when the command is not a SELECT (0xC1).</summary>
        Private Sub WriteDone(token As Byte, status As Integer, count As Long, Optional curCmd As Integer = &HC3)
            w.B(token) : w.U16(status) : w.U16(curCmd) : w.I64(count)
        End Sub

        Private Sub FlushDone(more As Boolean)
            If Not pendingDone Then Return
            pendingDone = False
            WriteDone(If(inRpc, &HFF, &HFD), pendingStatus Or If(more, 1, 0), pendingCount, pendingCmd)
        End Sub

        Public Sub Columns(c As IList(Of ResultColumn)) Implements IResultSink.Columns
            FlushDone(True)
            cols = c : rowsSent = True
            w.B(&H81) : w.U16(c.Count)
            For Each col In c
                w.I32(0) : w.U16(If(col.Nullable, 1, 0) Or If(col.Identity, &H10, 8))
                WriteTypeInfo(w, col.Type)
                w.BVarChar(col.Name)
            Next
        End Sub

        Public Sub Row(values() As Object) Implements IResultSink.Row
            w.B(&HD1)
            For i = 0 To cols.Count - 1
                WriteValue(w, cols(i).Type, values(i))
            Next
            w.SendSome()
        End Sub

        Public Sub StatementDone(count As Long, hasCount As Boolean, isError As Boolean) Implements IResultSink.StatementDone
            FlushDone(True)
            pendingDone = True
            pendingStatus = If(hasCount, &H10, 0) Or If(isError, 2, 0)
            pendingCount = If(hasCount, count, 0)
            pendingCmd = If(rowsSent, &HC1, &HC3) : rowsSent = False
        End Sub

        Public Sub Message(ex As SqlServerException, isError As Boolean) Implements IResultSink.Message
            FlushDone(True)
            Dim b As New TdsBuffer
            b.I32(ex.Number) : b.B(ex.State) : b.B(If(isError, Math.Max(11, CInt(ex.Class)), CInt(ex.Class)))
            b.UsVarChar(ex.Message) : b.BVarChar(Environment.MachineName) : b.BVarChar(ex.ProcName) : b.I32(ex.LineNumber)
            w.LengthToken(If(isError, &HAA, &HAB), b)
        End Sub

        Public Sub TransactionChanged(kind As Integer, descriptor As Long) Implements IResultSink.TransactionChanged
            FlushDone(True)
            Dim b As New TdsBuffer
            b.B(kind)
            If kind = 8 Then
                b.B(8) : b.I64(descriptor) : b.B(0)
            Else
                b.B(0) : b.B(8) : b.I64(descriptor)
            End If
            w.LengthToken(&HE3, b)
        End Sub

        Public Sub DatabaseChanged(newName As String, oldName As String) Implements IResultSink.DatabaseChanged
            FlushDone(True)
            EnvString(1, newName, oldName)
        End Sub
    End Class
End Namespace
