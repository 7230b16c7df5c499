''' <summary>
''' The program's database class. Each instance keeps its own connection; Open buffers every row
''' of a query in sqlDT and stands on the first row. Errors fill Exception instead of throwing.
''' </summary>
Public Class sqlControl
    Implements IDisposable

    ''' <summary>
    ''' Opened in the constructor; Cmd and BeginTrans open it again if it has been closed since.
    ''' </summary>
    Private con As New SqlConnection
    ''' <summary>
    ''' Nothing outside a transaction; Cmd passes it to every command, so all commands join a
    ''' transaction once one is open.
    ''' </summary>
    Private tran As SqlTransaction
    ''' <summary>
    ''' Parameters collect here until the next command built by Cmd takes them all and clears the
    ''' list, so any left unused go to the following query.
    ''' </summary>
    Private params As New List(Of SqlParameter)
    ''' <summary>
    ''' The index of the current row; eof once it reaches the row count.
    ''' </summary>
    Private pos As Integer
    ''' <summary>
    ''' Open and Close replace the table, so a reference taken earlier keeps the old rows.
    ''' </summary>
    Public sqlDT As New DataTable
    Public bsData As New BindingSource
    ''' <summary>
    ''' Cmd clears this at the start of each command and Fail sets it, so after a call it holds only
    ''' that call's error.
    ''' </summary>
    Public Property Exception As String = ""
    Public Property QueryString As String = ""
    ''' <summary>
    ''' Property initializers run before the constructor body, so a connection failure in New always
    ''' shows the message box, whatever the caller sets afterwards.
    ''' </summary>
    Public Property ShowExceptionAutomatically As Boolean = True
    ''' <summary>
    ''' Rows read by Open, or rows affected by Execute and insertsp; 0 after a failure.
    ''' </summary>
    Public Property RecordCount As Integer

    Public Sub New()
        Me.New(My.Settings.ConnectionString)
    End Sub

    Public Sub New(ByVal ConnectionString As String)
        Try
            con.ConnectionString = ConnectionString
            ' A failed open is reported, not thrown; the instance stays usable, and Cmd tries to
            ' open again.
            con.Open()
        Catch ex As System.Exception
            Fail(ex)
        End Try
    End Sub

    Public ReadOnly Property connection As SqlConnection
        Get
            Return con
        End Get
    End Property

    Private Sub Fail(ByVal ex As System.Exception)
        Exception = ex.Message
        If ShowExceptionAutomatically Then MsgBox(ex.Message, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>A command on this connection and its open transaction, taking the parameters added so far.</summary>
    Private Function Cmd(ByVal sql As String, Optional ByVal type As CommandType = CommandType.Text) As SqlCommand
        QueryString = sql : Exception = ""
        ' Reopens after Close or after a failed open in the constructor.
        If con.State <> ConnectionState.Open Then con.Open()
        Dim c As New SqlCommand(sql, con, tran) With {.CommandType = type}
        ' Moving the parameters means each AddParam value is sent exactly once.
        c.Parameters.AddRange(params.ToArray) : params.Clear()
        Return c
    End Function

    Private Sub Fill(ByVal c As SqlCommand, ByVal target As Object)
        ' The Using disposes the adapter but not the command it wraps.
        Using da As New SqlDataAdapter(c)
            ' Filling a DataSet adds one table per result set, which readFromSp relies on.
            da.Fill(target)
        End Using
    End Sub

    Public Sub Open(ByVal sql As String)
        ' Resetting before the query means a failed Open leaves an empty table, with eof True.
        sqlDT = New DataTable : pos = 0 : RecordCount = 0
        Try
            Fill(Cmd(sql), sqlDT)
            RecordCount = sqlDT.Rows.Count
        Catch ex As System.Exception
            Fail(ex)
        End Try
        ' The BindingSource is rebound even after a failure, so a bound grid shows the empty
        ' table.
        bsData.DataSource = sqlDT
    End Sub

    Public Sub Execute(ByVal sql As String)
        RecordCount = 0
        Try
            ' ExecuteNonQuery returns -1 for statements that affect no counted rows, such as
            ' CREATE TABLE.
            RecordCount = Cmd(sql).ExecuteNonQuery()
        Catch ex As System.Exception
            Fail(ex)
        End Try
    End Sub

    Public Sub AddParam(ByVal Name As String, ByVal Value As Object)
        ' A Nothing value becomes DBNull so it is sent as SQL NULL.
        params.Add(New SqlParameter(Name, If(Value, DBNull.Value)))
    End Sub

    Private Function SpCmd(ByVal Proc As String, ByVal Names() As String, ByVal Values() As String) As SqlCommand
        ' Names and Values are paired by index; a shorter Values array throws
        ' IndexOutOfRangeException, which the calling method's Try reports.
        For i = 0 To Names.Length - 1
            AddParam(Names(i), Values(i))
        Next
        Return Cmd(Proc, CommandType.StoredProcedure)
    End Function

    Public Function readbind(ByVal Proc As String) As DataTable
        readbind = New DataTable
        Try
            ' Takes any parameters already added with AddParam.
            Fill(Cmd(Proc, CommandType.StoredProcedure), readbind)
        Catch ex As System.Exception
            Fail(ex)
        End Try
    End Function

    Public Function readFromSp(ByVal Proc As String, ByVal Names() As String, ByVal Values() As String) As DataSet
        readFromSp = New DataSet
        Try
            Fill(SpCmd(Proc, Names, Values), readFromSp)
        Catch ex As System.Exception
            Fail(ex)
        End Try
    End Function

    Public Sub insertsp(ByVal Proc As String, ByVal Names() As String, ByVal Values() As String)
        RecordCount = 0
        Try
            RecordCount = SpCmd(Proc, Names, Values).ExecuteNonQuery()
        Catch ex As System.Exception
            Fail(ex)
        End Try
    End Sub

    Public Sub bind(ByVal sql As String, ByVal Grid As DataGridView)
        Open(sql)
        Grid.DataSource = bsData
    End Sub

    Public Sub Filter(ByVal Expression As String)
        ' Filters only the BindingSource view; Item, eof and RecordCount still work on every row
        ' of sqlDT.
        bsData.Filter = Expression
    End Sub

    ''' <summary>Searches forward from the current row (or from StartRow) and stands on the first match; eof when none.</summary>
    Public Sub Find(ByVal FieldName As String, ByVal Value As Object, Optional ByVal blnWhole As Boolean = True, Optional ByVal blnMatchCase As Boolean = False, Optional ByVal StartRow As Integer = -1)
        ' Without StartRow the search goes on from the current row, so calling Find again after a
        ' match finds that same row unless the caller moves first.
        If StartRow >= 0 Then pos = StartRow
        Dim cmp = If(blnMatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Do While Not eof
            Dim v As String = Item(FieldName).ToString
            ' With blnWhole False the test is a prefix match, so "ab" matches "ABC" when case is
            ' ignored.
            If If(blnWhole, String.Equals(v, Value.ToString, cmp), v.StartsWith(Value.ToString, cmp)) Then Exit Do
            pos += 1
        Loop
    End Sub

    ''' <summary>A column of the current row, by name (any case) or index; NULL comes back as DBNull, and
    ''' Nothing past the rows (eof), which callers test for a missing value.</summary>
    Default Public ReadOnly Property Item(ByVal Field As Object) As Object
        Get
            ' Returning Nothing past the last row lets readers test eof through the value.
            If pos >= sqlDT.Rows.Count Then Return Nothing
            If TypeOf Field Is String Then Return sqlDT.Rows(pos)(CStr(Field))
            Return sqlDT.Rows(pos)(CInt(Field))
        End Get
    End Property

    Public ReadOnly Property fields(ByVal Field As Object) As Object
        Get
            Return Item(Field)
        End Get
    End Property

    Public ReadOnly Property field(ByVal Field1 As Object) As Object
        Get
            Return Item(Field1)
        End Get
    End Property

    Public ReadOnly Property RecordSet(ByVal Field As Object) As Object
        Get
            Return Item(Field)
        End Get
    End Property

    Public ReadOnly Property FieldValue(ByVal Field As Object) As Object
        Get
            Return Item(Field)
        End Get
    End Property

    Public ReadOnly Property FieldName(ByVal Index As Integer) As String
        Get
            Return sqlDT.Columns(Index).ColumnName
        End Get
    End Property

    Public ReadOnly Property FieldCount As Integer
        Get
            Return sqlDT.Columns.Count
        End Get
    End Property

    Public ReadOnly Property eof As Boolean
        Get
            Return pos >= sqlDT.Rows.Count
        End Get
    End Property

    Public ReadOnly Property bof As Boolean
        Get
            ' True only with no rows or after Move to a negative row; MoveFirst on a table with
            ' rows clears it.
            Return pos < 0 OrElse sqlDT.Rows.Count = 0
        End Get
    End Property

    Public ReadOnly Property CurrentRow As Integer
        Get
            Return pos
        End Get
    End Property

    Public Sub MoveNext()
        If Not eof Then pos += 1
    End Sub

    Public Sub MoveFirst()
        pos = 0
    End Sub

    ''' <summary>Stands on row Row (0 is the first).</summary>
    Public Sub Move(ByVal Row As Integer)
        ' The row is not checked: past the end reads as eof, and a negative row makes Item throw.
        pos = Row
    End Sub

    ''' <summary>Reading says whether a transaction is open; setting True begins one on this connection.</summary>
    Public Property BeginTrans As Boolean
        Get
            Return tran IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            ' Setting False, or True while a transaction is already open, does nothing, so
            ' transactions never nest.
            If Not value OrElse tran IsNot Nothing Then Exit Property
            Try
                If con.State <> ConnectionState.Open Then con.Open()
                tran = con.BeginTransaction()
            Catch ex As System.Exception
                Fail(ex)
            End Try
        End Set
    End Property

    Public WriteOnly Property CommitTrans As Boolean
        Set(ByVal value As Boolean)
            If value Then EndTrans(True)
        End Set
    End Property

    Public WriteOnly Property RollbackTrans As Boolean
        Set(ByVal value As Boolean)
            If value Then EndTrans(False)
        End Set
    End Property

    Private Sub EndTrans(ByVal Commit As Boolean)
        ' Without an open transaction, commit and rollback do nothing.
        If tran Is Nothing Then Exit Sub
        Try
            If Commit Then tran.Commit() Else tran.Rollback()
        Catch ex As System.Exception
            Fail(ex)
        End Try
        ' Cleared even when commit or rollback fails, so later commands run outside any
        ' transaction.
        tran = Nothing
    End Sub

    ''' <summary>Appends a line to ErrorLog.txt beside the program.</summary>
    Public Sub writeErrorLogText(ByVal Title As String, ByVal Text As String)
        ' Each line starts with a date such as "05/Mar/2024 14:07:09", followed by the title and
        ' the text.
        IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "ErrorLog.txt"), Now.ToString("dd/MMM/yyyy HH:mm:ss") & " " & Title & " : " & Text & vbCrLf)
    End Sub

    ''' <summary>Drops the buffered rows and closes the connection; the next Open or Execute opens it again.</summary>
    Public Sub Close()
        ' A later Open, Execute or BeginTrans reopens the connection through Cmd or BeginTrans.
        sqlDT = New DataTable : pos = 0 : RecordCount = 0
        con.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
        ' After Dispose the connection cannot be opened again, so this instance must not be used
        ' any more.
        con.Dispose()
        bsData.Dispose()
    End Sub
End Class
