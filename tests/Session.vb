''' <summary>
''' Test helper: starts the program as a user does — the server and company window (which creates
''' the databases on the empty stand-in server), then the login as admin — once per test run.
''' </summary>
Public Module Session
    Private mLoggedIn As Boolean
    ''' <summary>The message boxes the start showed.</summary>
    Public StartMessages As String

    Public Sub Login()
        If mLoggedIn Then
            ' Each test starts at the main window: the windows, answers, dialog handler and messages earlier tests left go.
            UI.Answers.Clear() : UI.OnDialog = Nothing
            ' What their windows still have under way (a save that prints, then clears the window) ends first, on the
            ' program's own message loop: under Mono, Application.DoEvents never returns while a grid keeps repainting itself.
            Threading.Thread.Sleep(500)
            ' Nor do they close from within a window's own DoEvents, where such a save waits: the save would go on in a closed window
            ' and its messages come in a later test. That DoEvents returns once nothing is queued, so the closing is tried again (10 s at most).
            Dim tries = 0
            Do Until UI.Run(Function()
                                tries += 1
                                If tries < 100 AndAlso New Diagnostics.StackTrace().GetFrames().Any(Function(s) s.GetMethod()?.Name = "DoEvents") Then Return False
                                For Each f In Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren
                                    If Not TypeOf f Is frmExplorer Then f.Close()
                                Next
                                Return True
                            End Function)
                Threading.Thread.Sleep(100)
            Loop
            ' Queued after what the closing posted.
            UI.Run(Sub() Exit Sub)
            UI.TakeMessages()
            Return
        End If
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

    ''' <summary>Logs out and in again through the login window, as a user does.</summary>
    Public Sub LoginAs(user As String, password As String)
        UI.Run(Sub()
                   LoadForm("LOGOUT")
                   Dim l = Global.ZensaNo.My.MyProject.Forms.frmlogin
                   l.txtUserName.Text = user
                   l.txtPassword.Text = password
                   l.btnLogin.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Runs body with customer card offers on (a setting read at login), then puts the setting back.</summary>
    Public Sub WithCustomerOffers(body As Action)
        Dim before = AppSettingsManage("blnCustomercardOffers", False)
        AppSettingsManage("blnCustomercardOffers", True, "1")
        Try
            LoginAs("admin", "admin")
            body()
        Finally
            AppSettingsManage("blnCustomercardOffers", True, before)
            LoginAs("admin", "admin")
        End Try
    End Sub

    ''' <summary>The first value of a query on the open company.</summary>
    Public Function Scalar(sql As String) As Object
        Dim rs As New sqlControl
        rs.Open(sql)
        Dim v = If(rs.eof, Nothing, rs(0))
        rs.Close()
        Return v
    End Function

    ''' <summary>Types an item code and quantity into the voucher's entry line and adds the line.</summary>
    Public Sub Enter(f As frmtransaction, code As String, qty As String)
        f.txtSearch.Text = code
        f.txtSearch_KeyDown(f.txtSearch, New KeyEventArgs(Keys.Return))
        f.txtQty.Text = qty
        f.btnFill.PerformClick()
    End Sub

    ''' <summary>The offer window opened from its menu, named code and item-wise on one item; the caller sets its rule and saves.</summary>
    Public Function OpenItemOffer(code As String, item As Long) As frmOffers
        LoadForm("", False, 0, False, 77)
        Dim f = Opened(Of frmOffers)()
        f.txtOfferName.Text = code
        f.RbtnItemCate.Checked = True
        f.txtItem.Text = code & " ITEM"
        f.txtItem.Tag = item
        Return f
    End Function

    ''' <summary>Runs work on the UI thread as a day-first (en-GB) workstation would, then puts the culture back.</summary>
    Public Sub OnADayFirstWorkstation(work As Action)
        UI.Run(Sub()
                   Dim culture = Thread.CurrentThread.CurrentCulture
                   Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                   Try
                       work()
                   Finally
                       Thread.CurrentThread.CurrentCulture = culture
                   End Try
               End Sub)
    End Sub

    ''' <summary>The window of that type the program opened last.</summary>
    Public Function Opened(Of T As Form)() As T
        Return Global.ZensaNo.My.MyProject.Forms.frmMDIParent.MdiChildren.OfType(Of T).Last
    End Function

    ''' <summary>An item made in the Item Master, selling at rate; returns its ItemID.</summary>
    Public Function NewItem(code As String, rate As String, Optional batchMode As String = clsBatchModes.NormalItem, Optional hsn As Long = 0) As Long
        UI.Run(Sub()
                   LoadForm("ITEMMASTER", False, 0)
                   Dim f = Opened(Of frmItemMaster)()
                   f.txtItemCode.Text = code
                   f.txtItemName.Text = code & " ITEM"
                   f.cmbBatchMode.SelectItem(batchMode)
                   ' Unit 1 (Default, single): the first unit by name may be another test's multi unit, which opens the batch window.
                   f.cmbUnit.SelectItem(1)
                   f.txtPrate.Text = "80"
                   f.txtMRP.Text = rate
                   f.txtSRate1.Text = rate
                   If hsn > 0 Then f.cmbHSN.SelectItem(hsn)
                   f.btnSave.PerformClick()
                   f.Close()
               End Sub)
        Return CLng(Scalar("select ItemID from tblItemMaster where ItemCode='" & code & "'"))
    End Function
End Module
