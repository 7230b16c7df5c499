''' <summary>
''' The language file of the current language (Resources\Language\&lt;language&gt;.mdb, a Jet
''' database read through OleDb): one table of captions per form, in English and in the language.
''' </summary>
Public Class AccessControl
    Public sqlDT As New DataTable

    Public Shared Function FilePath() As String
        Return Application.StartupPath & "\Resources\Language\" & DCSApp.Strlanguage & ".mdb"
    End Function

    Private Function Connect() As OleDbConnection
        ' Mono has no OleDb: even an unopened connection fails when it is finalized, so none is made there.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Throw New NotSupportedException("Language files (" & FilePath() & ") cannot be read on this system.")
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FilePath() & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        cn.Open()
        Return cn
    End Function

    ''' <summary>Reads the rows of sql into sqlDT.</summary>
    Public Sub Open(ByVal sql As String)
        sqlDT = New DataTable
        Using cn As OleDbConnection = Connect(), da As New OleDbDataAdapter(sql, cn)
            da.Fill(sqlDT)
        End Using
    End Sub

    ''' <summary>Runs sql; Values fill its ? placeholders in order.</summary>
    Public Sub Execute(ByVal sql As String, ParamArray Values() As Object)
        Using cn As OleDbConnection = Connect(), cmd As New OleDbCommand(sql, cn)
            For Each v In Values
                cmd.Parameters.AddWithValue("?", If(v, DBNull.Value))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Lists the caption tables of the language file in lst.</summary>
    Public Sub GetTableList(ByVal lst As ListBox)
        lst.Items.Clear()
        Using cn As OleDbConnection = Connect()
            For Each r As DataRow In cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, {Nothing, Nothing, Nothing, "TABLE"}).Rows
                lst.Items.Add(r("TABLE_NAME").ToString)
            Next
        End Using
    End Sub
End Class
