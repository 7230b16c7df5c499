' Part of the SQL Server stand-in: the console program. Listens on 127.0.0.1 (--port, 1433 by default) and keeps
' one SQLite file per database in the data folder (--data), serving each client connection on its own thread.

Module Program
    Function Main(args As String()) As Integer
        Dim port = 1433, data = "data"
        For i = 0 To args.Length - 2
            Select Case args(i).ToLowerInvariant
                Case "--port" : port = CInt(args(i + 1))
                Case "--data" : data = args(i + 1)
            End Select
        Next
        ' Files that add to the engine (more functions, statements, system views...) each have a Public Shared/Module
        ' Sub RegisterStandIn() that adds their handlers to the lists in Translator, Executor and Builtins.
        For Each t In GetType(Program).Assembly.GetTypes
            t.GetMethod("RegisterStandIn", Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)?.Invoke(Nothing, Nothing)
        Next
        Engine.Databases.Init(data)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start(512)
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data in {Engine.Databases.Folder}")
        Do
            Dim c = listener.AcceptTcpClient()
            Dim t As New Thread(AddressOf New Tds.TdsConnection(c).Run, 1024 * 1024) With {.IsBackground = True}
            t.Start()
        Loop
    End Function
End Module
