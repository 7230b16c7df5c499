''' <summary>
''' Test helper: starts the program as a user does — the server and company window (which creates
''' the databases on the empty stand-in server), then the login as admin — once per test run.
''' </summary>
Public Module Session
    Private mLoggedIn As Boolean
    ''' <summary>The message boxes the start showed.</summary>
    Public StartMessages As String

    Public Sub Login()
        If mLoggedIn Then Return
        ' The program keeps its files in Resources beside its exe; here that is the test host's folder.
        Dim res = IO.Path.Combine(Application.StartupPath, "Resources")
        If Not IO.Directory.Exists(res) Then My.Computer.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources"), res)
        ' Mono reads My.Settings from the host exe's config, which lacks the program's: start from the program's defaults.
        For Each p As Configuration.SettingsProperty In Global.ZensaNo.My.Settings.Properties
            Global.ZensaNo.My.Settings(p.Name) = New Configuration.SettingsPropertyValue(p) With {.SerializedValue = p.DefaultValue}.PropertyValue
        Next
        UI.Run(Sub()
                   ' A run beside others may point the program at a stand-in of its own.
                   If Environment.GetEnvironmentVariable("TEST_SQLSERVER") <> "" Then Global.ZensaNo.My.Settings.SQLServerName = Environment.GetEnvironmentVariable("TEST_SQLSERVER")
                   Dim server = Global.ZensaNo.My.MyProject.Forms.frmServerName
                   server.Show()
                   server.btnOK.PerformClick()
                   Dim login = Global.ZensaNo.My.MyProject.Forms.frmlogin
                   login.txtUserName.Text = "admin"
                   login.txtPassword.Text = "admin"
                   login.btnLogin.PerformClick()
               End Sub)
        StartMessages = UI.TakeMessages()
        mLoggedIn = True
    End Sub

    ''' <summary>The first value of a query on the open company.</summary>
    Public Function Scalar(sql As String) As Object
        Dim rs As New sqlControl
        rs.Open(sql)
        Dim v = If(rs.eof, Nothing, rs(0))
        rs.Close()
        Return v
    End Function
End Module
