Partial Module mdlMain

    Partial Public Structure MyApplication
        ''' <summary>The values of IntTaxmodeNONEVATGST: 0 no tax, 1 VAT, 2 GST.</summary>
        Public Enum TaxmodeNONEVATGST
            None = 0
            VAT = 1
            GST = 2
        End Enum
    End Structure

#Region "User rights and user log"
    ''' <summary>
    ''' True when the logged-in user may do Activity on WindowKey. The admin may do everything;
    ''' everyone else gets the rights their group has in tblUserGroupRights (one row per group and
    ''' window key, one 0/1 column per activity, as the User Group window saves them). Keys compare
    ''' without case and spaces, so "Day Book" and "DAYBOOK" are one key; voucher types use
    ''' "&lt;VchTypeID&gt;Key". A missing row refuses. A refusal is told to the user unless
    ''' blnNoMessage is set (menu building); strMessage replaces the standard text.
    ''' </summary>
    Public Function CheckUserPermission(ByVal Activity As UserActivity, ByVal WindowKey As String, Optional ByVal blnNoMessage As Boolean = False, Optional ByVal strMessage As String = "") As Boolean
        If DCSApp.gBlnIsAdmin OrElse UCase(Trim(DCSApp.UserName)) = "ADMIN" Then Return True
        Dim strColumn As String
        Select Case Activity
            Case UserActivity.new_Entry : strColumn = "BlnNew"
            Case UserActivity.UpdateEntry : strColumn = "BlnUpdate"
            Case UserActivity.Delete_Entry : strColumn = "BlnDelete"
            Case UserActivity.CancelEntry : strColumn = "BlnCancel"
            Case UserActivity.Printinvoice : strColumn = "BlnPrint"
            Case UserActivity.DateChange : strColumn = "BlnDateChange"
            Case Else : strColumn = "BlnDisplay"
        End Select
        Dim blnAllowed As Boolean = False
        Using rs As New sqlControl
            rs.ShowExceptionAutomatically = False
            rs.AddParam("@GroupID", DCSApp.strusergroupid)
            rs.AddParam("@WindowKey", UCase(Replace(Trim(WindowKey & ""), " ", "")))
            rs.Open("Select " & strColumn & " From tblUserGroupRights Where GroupID=@GroupID And Upper(Replace(WindowKey,' ',''))=@WindowKey")
            If Not rs.eof Then blnAllowed = (Val(rs(strColumn) & "") = 1)
            If Not blnAllowed AndAlso Not blnNoMessage AndAlso strMessage = "" AndAlso WindowKey Like "#*[Kk][Ee][Yy]" Then
                ' A voucher key such as "5Key" is shown by its voucher type's name.
                rs.AddParam("@VchTypeID", Val(WindowKey))
                rs.Open("Select VchType From tblVchType Where VchTypeID=@VchTypeID")
                If Not rs.eof Then WindowKey = rs("VchType") & ""
            End If
        End Using
        If Not blnAllowed AndAlso Not blnNoMessage Then
            If strMessage = "" Then strMessage = "You have no permission to " & ActivityText(Activity) & " " & WindowKey & ". Please contact your administrator."
            NotifyIcon("Permission denied", strMessage, 5000)
        End If
        Return blnAllowed
    End Function

    ''' <summary>The verb for an activity in permission messages, and its name in tblUserLog.Action.</summary>
    Private Function ActivityText(ByVal Activity As UserActivity, Optional ByVal blnLogName As Boolean = False) As String
        Select Case Activity
            Case UserActivity.new_Entry : Return If(blnLogName, "Insert", "add to")
            Case UserActivity.UpdateEntry : Return If(blnLogName, "Update", "change")
            Case UserActivity.Delete_Entry : Return If(blnLogName, "Delete", "delete from")
            Case UserActivity.CancelEntry : Return If(blnLogName, "Cancel", "cancel in")
            Case UserActivity.Printinvoice : Return If(blnLogName, "Print", "print from")
            Case UserActivity.DateChange : Return If(blnLogName, "DateChange", "change the date in")
            Case UserActivity.WaitForAuthorisation : Return If(blnLogName, "WaitForAuthorisation", "authorise in")
            Case UserActivity.LoggedIn : Return If(blnLogName, "LoggedIn", "log in to")
            Case UserActivity.Loggedout : Return If(blnLogName, "LoggedOut", "log out of")
            Case Else : Return If(blnLogName, "Display", "open")
        End Select
    End Function

    ''' <summary>
    ''' Writes one row to tblUserLog for the logged-in user on this computer, dated now (DateOf the
    ''' day, Timeof the time of day); the Activity Monitor (frmuserActivity) lists these rows. A
    ''' failure goes to the error log and does not stop the caller.
    ''' </summary>
    Public Sub writeuserlog(ByVal Activity As UserActivity, ByVal NewData As String, ByVal ActionDescription As String, ByVal VchTypeID As Long, ByVal ParentVchTypeID As Long, ByVal UniqueFieldValue As String, ByVal RefID As Long, ByVal WindowName As String)
        Using cn As New sqlControl
            cn.ShowExceptionAutomatically = False
            cn.AddParam("@NewData", NewData)
            cn.AddParam("@DateOf", Now.Date)
            cn.AddParam("@Timeof", New Date(1900, 1, 1).Add(Now.TimeOfDay))
            cn.AddParam("@Action", ActivityText(Activity, True))
            cn.AddParam("@ActionDescription", ActionDescription)
            cn.AddParam("@VchtypeId", VchTypeID)
            cn.AddParam("@ParentVchtypeId", ParentVchTypeID)
            cn.AddParam("@UniqueFiledValue", UniqueFieldValue)
            cn.AddParam("@RefId", RefID)
            cn.AddParam("@UserId", DCSApp.strUserID)
            cn.AddParam("@SystemName", DCSApp.StrComputerName)
            cn.AddParam("@WindowName", WindowName)
            cn.AddParam("@Username", DCSApp.UserName)
            cn.Execute("Insert into tbluserLog (NewData,DateOf,Timeof,[Action],ActionDescription,VchtypeId,parentVchtypeId,UniqueFiledValue,RefId,UserId,SystemName,WindowName,Username) " &
                       "values (@NewData,@DateOf,@Timeof,@Action,@ActionDescription,@VchtypeId,@ParentVchtypeId,@UniqueFiledValue,@RefId,@UserId,@SystemName,@WindowName,@Username)")
            If cn.Exception <> "" Then cn.writeErrorLogText("writeuserlog", cn.Exception)
        End Using
    End Sub
#End Region

#Region "Notifications, keys and focus"
    ''' <summary>
    ''' Shows Message under Title in the program's pop-up (notifier). The pop-up keeps its own
    ''' display time, so TimeOut is not applied.
    ''' </summary>
    Public Sub NotifyIcon(ByVal Title As String, ByVal Message As String, Optional ByVal TimeOut As Integer = 5000)
        Dim nwindow As New notifier
        nwindow.shownotification(Title, Message)
    End Sub

    Public Sub NotifyasBaloon(ByVal Title As String, ByVal Message As String)
        NotifyIcon(Title, Message)
    End Sub

    ''' <summary>Enter moves to the next control like Tab; Shift+Enter moves back.</summary>
    Public Sub KeyDownCode(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If e.Shift Then SendKeys.Send("+{TAB}") Else SendKeys.Send("{TAB}")
        End If
    End Sub

    Private mFocusColors As New Dictionary(Of Control, Color())

    ''' <summary>Gives a focused box the focus colours from the settings; textboxlostfocus puts its own colours back.</summary>
    Public Sub textboxgotfocus(ByVal txt As Control)
        If Not mFocusColors.ContainsKey(txt) Then mFocusColors(txt) = {txt.BackColor, txt.ForeColor}
        txt.BackColor = My.Settings.MyFocusColor
        txt.ForeColor = My.Settings.MyFocusForeColor
    End Sub

    Public Sub textboxlostfocus(ByVal txt As Control)
        If Not mFocusColors.ContainsKey(txt) Then Exit Sub
        txt.BackColor = mFocusColors(txt)(0)
        txt.ForeColor = mFocusColors(txt)(1)
        mFocusColors.Remove(txt)
    End Sub
#End Region

#Region "Rates, batches and amounts"
    ''' <summary>
    ''' The rate without tax from a tax-inclusive rate: Rate * 100 / (100 + all percentages). For
    ''' example 118 with 18% gives 100.
    ''' </summary>
    Public Function GetRateExclusive(ByVal Rate As Double, ByVal TaxPer As Double, Optional ByVal CessPer As Double = 0, Optional ByVal AddlCessPer As Double = 0, Optional ByVal FloodCessPer As Double = 0, Optional ByVal OtherPer As Double = 0) As Double
        Return Rate * 100 / (100 + TaxPer + CessPer + AddlCessPer + FloodCessPer + OtherPer)
    End Function

    ''' <summary>
    ''' The batch code inside a batch unique key, which is the code followed by "@MRP" (and
    ''' "@expiry" in expiry mode): "B12@25.000" gives "B12". A key without "@" is its own code.
    ''' </summary>
    Public Function GetbatchCodefrombatchMRP(ByVal BatchUnique As String) As String
        If BatchUnique Is Nothing Then Return ""
        Dim intAt As Integer = BatchUnique.IndexOf("@")
        Return If(intAt < 0, BatchUnique, BatchUnique.Substring(0, intAt))
    End Function

    ''' <summary>The company's decimal places for amounts.</summary>
    Public ReadOnly Property Gdecimal As String
        Get
            Return DCSApp.Gdecimal
        End Get
    End Property

    ''' <summary>
    ''' Rounds Amount by mode: 0 formats only, 1 to the nearest whole number (a fraction of exactly
    ''' one half goes down unless MinRndLimit is 2; Middle-East currencies go to the nearest
    ''' quarter), 2 up and 3 down to a multiple of MinRndLimit (1 when none is set), 4 (the default)
    ''' is mode 1 with two decimals. Whole amounts stay as they are while MinRndLimit is below 5.
    ''' </summary>
    Public Function RoundOffAmount(ByVal Amount As Double, Optional ByVal NoneNormalUpDown0123 As Integer = 4, Optional ByVal MinRndLimit As Double = 0, Optional ByVal DecPlc As Integer = 2) As String
        Dim RoundOffPattern As String = "#0" & If(DecPlc > 0, "." & New String("0"c, DecPlc), "")
        If NoneNormalUpDown0123 = 4 Then
            NoneNormalUpDown0123 = 1
            RoundOffPattern = "#0.00"
            MinRndLimit = 0.5
        End If
        If Amount = 0 Then Return "0"
        Dim WholePart As Double = Int(Amount)
        Dim Fraction As Double = Math.Round((Amount - WholePart) * 10 ^ DecPlc)
        If MinRndLimit < 5 And Fraction = 0 Then Return Amount
        Dim Limit As Double = If(MinRndLimit > 0, MinRndLimit, 1)
        Select Case NoneNormalUpDown0123
            Case 1
                If DCSApp.BlnMiddleEastCurrency Then Return Format(Math.Round(Amount * 4, MidpointRounding.AwayFromZero) / 4, RoundOffPattern)
                Dim Half As Double = 10 ^ DecPlc / 2
                If MinRndLimit <= 1 Then Return Format(WholePart + If(Fraction > Half, 1, 0), RoundOffPattern)
                If MinRndLimit = 2 Then Return Format(WholePart + If(Fraction >= Half, 1, 0), RoundOffPattern)
                Return Format(Amount, RoundOffPattern)
            Case 2
                Return Format(Math.Ceiling(Math.Round(Amount / Limit, 6)) * Limit, RoundOffPattern)
            Case 3
                Return Format(Math.Floor(Math.Round(Amount / Limit, 6)) * Limit, RoundOffPattern)
            Case Else
                Return Format(Amount, RoundOffPattern)
        End Select
    End Function
#End Region

#Region "Settings, trees and printing"
    ''' <summary>
    ''' Stores SettingsName=SettingsValue in Resources\AppSettings.ini beside the program, one
    ''' "name^^^value" line per setting, where GetSettings reads it back.
    ''' </summary>
    Public Sub SaveSettings(ByVal SettingsName As String, ByVal SettingsValue As String)
        Dim varFilePath As String = Application.StartupPath + "\Resources\AppSettings.ini"
        Dim Lines As New List(Of String)
        If File.Exists(varFilePath) Then Lines.AddRange(File.ReadAllLines(varFilePath))
        Dim intLine As Integer = Lines.FindIndex(Function(s) Split(s, "^^^")(0).ToUpper = SettingsName.ToUpper)
        If intLine >= 0 Then
            Lines(intLine) = SettingsName & "^^^" & SettingsValue
        Else
            Lines.Add(SettingsName & "^^^" & SettingsValue)
        End If
        Directory.CreateDirectory(Path.GetDirectoryName(varFilePath))
        File.WriteAllLines(varFilePath, Lines)
    End Sub

    ''' <summary>
    ''' Checks every node, at any depth, whose key ("12KEY" for ID 12) is in the comma-separated ID
    ''' list, and unchecks the others.
    ''' </summary>
    Public Sub SETNodeCHECK(ByVal strIDs As String, ByVal Nodes As TreeNodeCollection)
        Dim strList As String = "," & Replace(strIDs, " ", "") & ","
        For Each nde As TreeNode In Nodes
            nde.Checked = strList.Contains("," & Replace(nde.Name.ToUpper, "KEY", "") & ",")
            If nde.Nodes.Count > 0 Then SETNodeCHECK(strIDs, nde.Nodes)
        Next
    End Sub

    ''' <summary>The node with key ID & "KEY" at any depth, or Nothing.</summary>
    Public Function GetNode(ByVal ID As String, ByVal Nodes As TreeNodeCollection) As TreeNode
        Dim Found() As TreeNode = Nodes.Find(ID & "KEY", True)
        If Found.Length = 0 Then Return Nothing
        Return Found(0)
    End Function

    ''' <summary>Blanks print slot K, so the continuation row of a split item name prints empty with SlNo ".".</summary>
    Public Sub FILLpRINTsUBfUN(ByRef GOBJPRINT As objPrint, ByVal K As Long)
        Try
            With GOBJPRINT
                .ScheduleNo(K) = "  " : .Mnf(K) = "  " : .SlNo(K) = "." : .ItemCode(K) = "  "
                .BatchCode(K) = "  " : .Expiry(K) = "  " : .MRP(K) = "  " : .Rate(K) = "  "
                .RateINC(K) = " " : .ARate(K) = " " : .Qty(K) = "  " : .FreeQty(K) = "  "
                .ISavings(K) = "  " : .UNIT(K) = "  " : .SGSTAmt(K) = "  " : .CGSTAmt(K) = "  "
                .IGSTAmt(K) = "  " : .CGSTPer(K) = "  " : .SGSTPer(K) = "  " : .IGSTPer(K) = "  "
                .ItemNameUnicode(K) = "  " : .ItemCodeunicode(K) = "  " : .GrossVal(K) = "  "
                .GrossAmountInc = 0 : .ItemDiscAmt(K) = "  " : .DiscAmt(K) = "  " : .NetVal(K) = "  "
                .TaxAmt(K) = "  " : .TaxPer(K) = "  "
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Splits an address on CR into three print lines: the first line, the second, and every later
    ''' line joined into address3 with a trailing space. address3 is appended to.
    ''' </summary>
    Public Sub splitStrToThree(ByVal StringVal As String, ByRef address1 As String, ByRef address2 As String, ByRef address3 As String)
        Dim strAddress() As String = Split(StringVal, vbCr)
        For i As Integer = 0 To UBound(strAddress)
            Select Case i
                Case 0 : address1 = strAddress(i)
                Case 1 : address2 = Replace(strAddress(i), vbLf, "")
                Case Else : address3 = address3 & Replace(strAddress(i), vbLf, "") & " "
            End Select
        Next
    End Sub

    ''' <summary>
    ''' A name longer than IntChars as IntChars-sized pieces, each trimmed and preceded by "£";
    ''' a shorter name, or IntChars 0, comes back unchanged.
    ''' </summary>
    Public Function GetItemNameSplit(ByVal Itemname As String, ByVal IntChars As Integer) As String
        If IntChars <= 0 OrElse Len(Itemname) <= IntChars Then Return Itemname
        Dim Buffer As String = ""
        For Start As Integer = 1 To Len(Itemname) Step IntChars
            Buffer = Buffer & "£" & Trim(Mid(Itemname, Start, IntChars))
        Next
        Return Buffer
    End Function
#End Region

#Region "Database and connection"
    ''' <summary>Whether this computer has a usable network connection (asks no server).</summary>
    Public Function IsConnectionAvailable() As Boolean
        Return NetworkInterface.GetIsNetworkAvailable()
    End Function

    ''' <summary>
    ''' The database update's steps for the tables the program's own routines added: the user group
    ''' rights that CheckUserPermission reads and the stored images of ImageSave. A step already
    ''' applied fails quietly, like the rest of the update.
    ''' </summary>
    Public Sub AppSQLUpdates()
        Using SQL As New sqlControl
            SQL.ShowExceptionAutomatically = False
            SQL.Execute("CREATE TABLE [dbo].[tblUserGroupRights]([GroupID] [numeric](18, 0) NOT NULL, [WindowKey] [varchar](100) NOT NULL, [BlnDisplay] [numeric](18, 0) NULL, [BlnNew] [numeric](18, 0) NULL, [BlnUpdate] [numeric](18, 0) NULL, [BlnDelete] [numeric](18, 0) NULL, [BlnCancel] [numeric](18, 0) NULL, [BlnPrint] [numeric](18, 0) NULL, [BlnDateChange] [numeric](18, 0) NULL, CONSTRAINT [PK_tblUserGroupRights] PRIMARY KEY CLUSTERED ([GroupID] ASC, [WindowKey] ASC))")
            SQL.Execute("CREATE TABLE [dbo].[tblImageData]([ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL, [TemplateID] [numeric](18, 0) NULL, [ImageName] [varchar](500) NULL, [SourceWindow] [varchar](50) NULL, [ImageData] [varbinary](max) NULL)")
            SQL.Execute("Alter Table tblImageData add ImageName varchar(500) NULL")
            SQL.Execute("Alter Table tblImageData add ImageData varbinary(max) NULL")
        End Using
    End Sub
#End Region

#Region "Password encryption"
    ''' <summary>The first Length bytes of the SHA1 hash of the program's own key text (zero-padded).</summary>
    Private Function PasswordKey(ByVal Length As Integer) As Byte()
        Dim Hash() As Byte
        Using sha As New SHA1CryptoServiceProvider
            Hash = sha.ComputeHash(System.Text.Encoding.Unicode.GetBytes("ZensaNo.tblUserMaster.Pwd"))
        End Using
        ReDim Preserve Hash(Length - 1)
        Return Hash
    End Function

    ''' <summary>A password as stored in tblUserMaster.Pwd: TripleDES with the program's key, in Base64.</summary>
    Public Function EncryptData(ByVal PlainText As String) As String
        Dim Data() As Byte = System.Text.Encoding.Unicode.GetBytes(PlainText)
        Using ms As New MemoryStream
            Using cs As New CryptoStream(ms, TripleDes.CreateEncryptor(PasswordKey(TripleDes.KeySize \ 8), PasswordKey(TripleDes.BlockSize \ 8)), CryptoStreamMode.Write)
                cs.Write(Data, 0, Data.Length)
                cs.FlushFinalBlock()
                Return Convert.ToBase64String(ms.ToArray)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The password EncryptData stored. An empty value gives "", and a value that is not
    ''' EncryptData's output (a password kept as plain text) comes back as it is.
    ''' </summary>
    Public Function DecryptData(ByVal EncryptedText As String) As String
        If EncryptedText = "" Then Return ""
        Try
            Dim Data() As Byte = Convert.FromBase64String(EncryptedText)
            Using ms As New MemoryStream
                Using cs As New CryptoStream(ms, TripleDes.CreateDecryptor(PasswordKey(TripleDes.KeySize \ 8), PasswordKey(TripleDes.BlockSize \ 8)), CryptoStreamMode.Write)
                    cs.Write(Data, 0, Data.Length)
                    cs.FlushFinalBlock()
                    Return System.Text.Encoding.Unicode.GetString(ms.ToArray)
                End Using
            End Using
        Catch ex As FormatException
            Return EncryptedText
        Catch ex As CryptographicException
            Return EncryptedText
        End Try
    End Function
#End Region

#Region "Licence"
    ''' <summary>
    ''' The registration date held in part six of an authentication code, read through the licence
    ''' library, as "dd/MM/yy"; "" when the code has no such part or the library gives no date.
    ''' </summary>
    Public Function ValidateLicenseRegdate(ByVal CdKey As String, ByVal AuthCode As String) As String
        Try
            Dim strArray() As String = Split(AuthCode, "-")
            If UBound(strArray) < 5 Then Return ""
            Dim LcObject As New BizDllHw.Functions
            Dim RegDt As String = LcObject.DecryptExpiry(strArray(5), CdKey) & ""
            If Len(RegDt) < 6 OrElse Not IsNumeric(RegDt) Then Return ""
            Return RegDt.Substring(0, 2) & "/" & Mid(RegDt, 3, 2) & "/" & Mid(RegDt, 5, 2)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' The registration check of a client install: this computer's row in dcsStartup.tblClientRegn
    ''' gives the CD key and authentication code when none are passed, and the client counts as
    ''' registered only when the licence library's code for this computer and key equals that
    ''' authentication code, as ProcessRegistration checks a server.
    ''' </summary>
    Public Function ClientRegistrationProcess(ByVal CdKey As String, ByVal strLock As String) As Boolean
        Try
            Using con As New sqlControl
                con.ShowExceptionAutomatically = False
                con.AddParam("@ClientID", DCSApp.ClientID & "")
                con.AddParam("@SystemName", DCSApp.StrComputerName & "")
                con.Open("Select CdKey, AUTHCODE From dcsstartup.dbo.tblClientRegn Where ClientID=@ClientID And SystemName=@SystemName")
                If con.eof Then Return False
                If Trim(CdKey) = "" Then CdKey = con("CdKey") & ""
                If Trim(strLock) = "" Then strLock = con("AUTHCODE") & ""
            End Using
            If Trim(CdKey) = "" OrElse Trim(strLock) = "" Then Return False
            CdKey = UCase(Trim(CdKey))
            DCSApp.CDKEY = CdKey
            Dim RegDll As New BizDllHw.Functions
            DCSApp.strRegCode = RegDll.GetSystemID(33, CdKey)
            Dim strCode As String = RegDll.ProcessRegistration6("5550123456", DCSApp.strRegCode, 33, Replace(ValidateLicense(CdKey, strLock, False) & "", "/", ""), CdKey, Replace(ValidateLicenseRegdate(CdKey, strLock), "/", "")) & ""
            If Len(strCode) < 23 OrElse Len(strLock) < 23 Then Return False
            Return strCode.Substring(0, 23) = strLock.Substring(0, 23)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stands in for the synchronisation of the software details with the maker's online
    ''' registration service, which this copy does not contact: nothing is synchronised and the
    ''' registration state stays as it is.
    ''' </summary>
    Public Sub SynchSoftwareDetails(Optional ByVal blnShowMessage As Boolean = False)
        If blnShowMessage Then NotifyIcon("Registration", "The online registration service is not available. Software details were not synchronised.", 5000)
    End Sub
#End Region

    ''' <summary>
    ''' Mono keeps a grid's blank new row with the cells it had before later columns were added;
    ''' turned off and on, the new row has a cell for every column, as under .NET.
    ''' </summary>
    Public Sub RemakeNewRow(ByVal grd As DataGridView)
        If grd.AllowUserToAddRows Then grd.AllowUserToAddRows = False : grd.AllowUserToAddRows = True
    End Sub

End Module
