' Part of the SQL Server stand-in: an error as SQL Server reports it (number, state, class), and SQLite's errors mapped to those.
Namespace Engine
    ''' <summary>
    ''' Holds a SQL Server error number, state and class, and maps SQLite failures onto them. An
    ''' inner SqlServerException or one from Conversions.TakeRaised wins, then message prefixes,
    ''' then SQLite result codes, else error 50000.
    ''' </summary>
    Public Class SqlServerException
        Inherits Exception
        Public ReadOnly Number As Integer, State As Byte, [Class] As Byte
        ''' <summary>True when SQL Server ends the whole batch (else only the statement fails).</summary>
        Public AbortsBatch As Boolean
        Public LineNumber As Integer = 1
        Public ProcName As String = ""

        Sub New(number As Integer, message As String, Optional cls As Byte = 16, Optional state As Byte = 1, Optional abortsBatch As Boolean = False)
            MyBase.New(message)
            Me.Number = number : Me.Class = cls : Me.State = state : Me.AbortsBatch = abortsBatch
        End Sub

        Public Shared Function InvalidObject(name As String) As SqlServerException
            Return New SqlServerException(208, $"Invalid object name '{name}'.", 16, 1, True)
        End Function
        Public Shared Function InvalidColumn(name As String) As SqlServerException
            Return New SqlServerException(207, $"Invalid column name '{name}'.", 16, 1, True)
        End Function
        Public Shared Function Unsupported(what As String) As SqlServerException
            Return New SqlServerException(40000, $"The SQL Server stand-in does not support {what}.", 16, 1, True)
        End Function

        ''' <summary>SQLite's message for a failed statement, as the SQL Server error it stands for.</summary>
        Public Shared Function FromSqlite(ex As SqliteException, Optional table As String = "", Optional db As String = "") As SqlServerException
            Dim m = ex.Message
            Dim p = m.IndexOf("SQLite Error", StringComparison.Ordinal)
            If p >= 0 Then m = m.Substring(m.IndexOf(":"c, p) + 1).Trim().TrimEnd("."c).Trim("'"c)
            If ex.InnerException IsNot Nothing AndAlso TypeOf ex.InnerException Is SqlServerException Then Return ex.InnerException
            Dim own = Conversions.TakeRaised()
            If own IsNot Nothing Then Return own
            If m.StartsWith("no such table:") Then Return InvalidObject(m.Substring(14).Trim)
            If m.StartsWith("no such column:") Then Return InvalidColumn(m.Substring(15).Trim)
            If m.StartsWith("UNIQUE constraint failed:") OrElse m.StartsWith("PRIMARY KEY") Then
                ' SQL Server names the constraint and the duplicate key value here, and reports a
                ' unique constraint as UNIQUE KEY; this message does neither.
                Return New SqlServerException(2627, $"Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo.{table}'.", 14, 1)
            End If
            If m.StartsWith("FOREIGN KEY constraint failed") Then Return New SqlServerException(547, "The statement conflicted with a FOREIGN KEY constraint.", 16, 0)
            If m.StartsWith("NOT NULL constraint failed:") Then
                Dim col = m.Substring(27).Trim, dot = col.LastIndexOf("."c)
                Return New SqlServerException(515, $"Cannot insert the value NULL into column '{col.Substring(dot + 1)}', table '{If(db = "", "", db & ".")}dbo.{If(dot > 0, col.Substring(0, dot), table)}'; column does not allow nulls. INSERT fails.", 16, 2)
            End If
            If ex.SqliteErrorCode = 9 Then Return New SqlServerException(3617, "The query was cancelled by the client.", 16, 1, True)
            If ex.SqliteErrorCode = 5 OrElse ex.SqliteErrorCode = 6 Then Return New SqlServerException(1222, "Lock request time out period exceeded.", 16, 51)
            If m.Contains("already exists") Then Return New SqlServerException(2714, $"There is already an object named '{m}' in the database.", 16, 6, True)
            Return New SqlServerException(50000, m, 16, 1)
        End Function
    End Class
End Namespace
