Partial Module mdlMain

    ''' <summary>
    ''' Creates the database named by the Initial Catalog of ConnectionString on its server and runs
    ''' the program's script Database\ScriptName (beside the program) in it through sqlControl, one
    ''' batch between GO lines at a time. Gives the first error, or "" when everything went through.
    ''' </summary>
    Public Function CreateDatabaseFromScript(ByVal ConnectionString As String, ByVal ScriptName As String) As String
        Dim csb As New SqlClient.SqlConnectionStringBuilder(ConnectionString)
        Dim strDatabase As String = csb.InitialCatalog
        csb.InitialCatalog = "master"
        Using cn As New sqlControl(csb.ConnectionString)
            cn.ShowExceptionAutomatically = False
            If cn.Exception = "" Then cn.Execute("CREATE DATABASE [" & Replace(strDatabase, "]", "]]") & "]")
            If cn.Exception <> "" Then Return cn.Exception
        End Using
        Using cn As New sqlControl(ConnectionString)
            cn.ShowExceptionAutomatically = False
            For Each strBatch As String In Regex.Split(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", ScriptName)), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If Trim(strBatch) <> "" Then cn.Execute(strBatch)
                If cn.Exception <> "" Then Return ScriptName & ": " & cn.Exception
            Next
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' The program's connection string, and so its login, for the given server and database.
    ''' </summary>
    Public Function SettingsConnectionString(ByVal strServer As String, ByVal strDatabase As String) As String
        Return (New SqlClient.SqlConnectionStringBuilder(My.Settings.ConnectionString) With {.DataSource = strServer, .InitialCatalog = strDatabase}).ConnectionString
    End Function

End Module
