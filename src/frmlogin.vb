''' <summary>
''' The login to the company chosen in frmServerName: a user of tblUserMaster with the password
''' frmUser and frmChangePassword keep. It sets the user's and the company's values the windows
''' read, then shows the main window and builds its menus. Shown at the start, on Logout and from
''' the user on the status strip.
''' </summary>
Public Class frmlogin

    Private Sub frmlogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Login - " & DCSApp.CompanyName
    End Sub

    Private Sub btnLogin_Click(sender As Object, e As EventArgs) Handles btnLogin.Click
        Try
            If Trim(txtUserName.Text) = "" Then
                MsgBox("Please enter the user name.", MsgBoxStyle.Exclamation)
                txtUserName.Focus()
                Exit Sub
            End If
            Dim rs As New sqlControl
            rs.AddParam("@UserName", Trim(txtUserName.Text))
            rs.Open("Select UserID, UserName, Pwd, GroupID, userledgerID, Status From tblUserMaster Where UserName=@UserName")
            ' Compared as frmChangePassword compares it: a stored password empty or ADMIN is "admin".
            Dim strPassword As String = ""
            If Not rs.eof Then strPassword = IIf(UCase(rs("Pwd") & "") = "" Or UCase(rs("Pwd") & "") = "ADMIN", "admin", DecryptData(rs("Pwd") & ""))
            If rs.eof OrElse strPassword <> txtPassword.Text Then
                MsgBox("The user name or password is wrong.", MsgBoxStyle.Exclamation)
                txtPassword.Text = ""
                txtPassword.Focus()
                Exit Sub
            End If
            If Val(rs("Status") & "") <> 1 Then
                MsgBox("This user is not active. Please contact your administrator.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            With DCSApp
                .strUserID = rs("UserID")
                .UserName = rs("UserName") & ""
                .strusergroupid = Val(rs("GroupID") & "")
                .UserLedgerID = Val(rs("userledgerID") & "")
                .gBlnIsAdmin = (UCase(.UserName) = "ADMIN")
                .StrComputerName = My.Computer.Name
                .AppDate = Today
            End With
            LoadCompanySettings()
            Dim features As New clsfeaturecontrol
            ProcessRegistration()
            writeuserlog(UserActivity.LoggedIn, DCSApp.UserName, DCSApp.UserName & " has logged in", 0, 0, DCSApp.UserName, 0, "LogIn")
            frmMDIParent.TSSLUser.Text = DCSApp.UserName
            frmMDIParent.tsslCompany.Text = DCSApp.CompanyName
            frmMDIParent.TSSLServerName.Text = DCSApp.SqlServerName
            Me.Cursor = Cursors.Default
            frmMDIParent.Show()
            ' Each login starts from every Settings and Masters entry shown, as a fresh start does;
            ' InitExplorer then hides those this user's group may not open.
            For Each mi As ToolStripItem In frmMDIParent.ttmiSettings.DropDownItems.Cast(Of ToolStripItem).Concat(frmMDIParent.tsmiMasters.DropDownItems.Cast(Of ToolStripItem))
                mi.Visible = True
            Next
            frmExplorer.InitExplorer()
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The open company's values: its name, address, year, state and country from tblCompanyMaster,
    ''' its options from tblAppSettings under the keys frmsettings reads them by, and its price lists.
    ''' </summary>
    Private Sub LoadCompanySettings()
        Dim rs As New sqlControl
        Dim strState As String = "", strCountry As String = ""
        rs.Open("Select CompanyName, Address, StateOrProvince, Country, FystartDate, FyEndDate From tblCompanyMaster")
        With DCSApp
            ' Without a saved year, April to March of the year today falls in.
            .FyStartDate = New Date(IIf(Today.Month >= 4, Today.Year, Today.Year - 1), 4, 1)
            If Not rs.eof Then
                .CompanyName = rs("CompanyName") & ""
                .Address = rs("Address") & ""
                strState = rs("StateOrProvince") & ""
                strCountry = rs("Country") & ""
                If IsDate(rs("FystartDate")) Then .FyStartDate = CDate(rs("FystartDate"))
            End If
            .FyEndDate = .FyStartDate.AddYears(1).AddDays(-1)
            If Not rs.eof AndAlso IsDate(rs("FyEndDate")) Then .FyEndDate = CDate(rs("FyEndDate"))
            ' frmsettings saves the state as its list shows it, "name-code"; 32 when it names none.
            rs.AddParam("@State", strState)
            rs.AddParam("@Country", strCountry)
            rs.Open("Select (Select Max(StateID) From tblStates Where State=@State Or State+'-'+StateCode=@State) As StateID, (Select Max(CountryID) From tblCountry Where Country=@Country) As CountryID")
            .stateID = Val(rs("StateID") & "")
            If .stateID = 0 Then .stateID = 32
            .CountryID = Val(rs("CountryID") & "")

            Dim blnOn = Function(Key As String) Val(AppSettingsManage(Key, False)) = 1
            Dim strFormat = Function(Places As Integer) "#0" & IIf(Places > 0, "." & New String("0"c, Places), "")
            .IntTaxmodeNONEVATGST = Math.Max(0, Array.IndexOf({"None", "VAT", "GST"}, AppSettingsManage("TaxAndDutiesSettings", False, "GST")))
            .BlnCostCentre = blnOn("blnCostcentre")
            .blnBatchCode = blnOn("BLNBATCHCODE")
            .StrbatchcodePrefix = AppSettingsManage("BatchcodePrefix", False)
            .blnunit = blnOn("BLNUnit")
            .Blnarea = blnOn("BlnArea")
            .blnAgent = blnOn("blnAgent")
            .blnCurrency = blnOn("MultiCurrency")
            .BlnMiddleEastCurrency = blnOn("MiddleEastCurrency")
            .MajorCurrency = AppSettingsManage("MajorCurrency", False, "Rupees")
            .MinorCurrency = AppSettingsManage("MinorCurrency", False, "Paise")
            .blnCustomerOffers = blnOn("blnCustomercardOffers")
            .BlnExpiry = blnOn("BlnExpiry")
            .BlnPriceList = blnOn("blnPriceList")
            .BlnMessaging = blnOn("blnsms")
            .BlnSerialNo = blnOn("BlnSerialNo")
            .BLNUnicodeAutoConvert = blnOn("BLNUnicodeAutoConvert")
            .blnBackupOnexit = blnOn("BLNAUTOBACKUP")
            .Strlanguage = AppSettingsManage("Language", False, "English")
            .StrAlternatelanguage = AppSettingsManage("AlternateLanguage", False, "English")
            .FormatText = AppSettingsManage("FormatText", False)
            ' Amounts and quantities with the saved decimal places (2 when none are saved), rates in
            ' calculations with two places more.
            .Gdecimal = AppSettingsManage("CurrencyDecimals", False, "2")
            .GQtydecimal = AppSettingsManage("QtyDecimalFormat", False, "2")
            .GBizAmt = strFormat(Val(.Gdecimal))
            .GBizQty = strFormat(Val(.GQtydecimal))
            .GBizAmtClc = strFormat(Val(.Gdecimal) + 2)

            ' Per price list: its name, its rate column and whether it is active.
            rs.Open("Select PriceListName, PriceList, ActiveStatus From tblPriceList Order By PLID")
            ReDim .Pricelist(Math.Max(rs.RecordCount, 6) - 1, 2)
            For i As Integer = 0 To rs.RecordCount - 1
                .Pricelist(i, 0) = rs("PriceListName") & ""
                .Pricelist(i, 1) = rs("PriceList") & ""
                .Pricelist(i, 2) = Val(rs("ActiveStatus") & "")
                rs.MoveNext()
            Next
        End With
    End Sub

    ''' <summary>Enter in the password logs in.</summary>
    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            btnLogin_Click(Me, e)
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>Closed with no user logged in, the program ends.</summary>
    Private Sub frmlogin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If DCSApp.UserName & "" = "" Then End
    End Sub
End Class
