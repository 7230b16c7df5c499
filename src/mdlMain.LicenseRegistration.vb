' Registers this installation's license at startup or when a key is entered, and keeps the company
' row 101 in dcsstartup.dbo.tblCompany in line with the result. ProcessRegistration first calls
' MakeSureDefaultCompanyExists so that row and its columns exist. Clients compare their software
' type and the server's stored key against their own, then hand off to ClientRegistrationProcess.
' Servers read the stored lock and key, compute the expected lock with the registration DLL, and
' save it back when the two match. The outcome is left in shared DCSApp flags and the frmExplorer
' key label, which later steps also read.
Imports System.Net.NetworkInformation
Imports System.Drawing.Printing

Imports System.Threading
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Data.OleDb

Imports System.Reflection

Imports System.Xml.XPath
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.Globalization.CultureInfo
Partial Module mdlMain

    ''' <summary>
    ''' ExpiryDate and RegnDate are ByRef, so the caller receives the values computed here. Passing
    ''' a non-empty strLock skips the database read of the stored lock, key and warning dates.
    ''' </summary>
    Sub ProcessRegistration(Optional ByVal strLock As String = "", Optional ByVal blnblockExecution As Boolean = False, Optional ByVal CdKey As String = "", Optional ByRef ExpiryDate As String = "", Optional ByRef RegnDate As String = "")
        Try

            Dim strPCName As String = ""

            Dim BlockStartDate As Date
            Dim warningstartDate As Date

            BlockStartDate = CDate("01-Jan-2025")

            DCSApp.BlockStartDate = CDate("01-Jan-2025")

            Dim con As New sqlControl
            Dim ot As New sqlControl

            frmExplorer.lblCDKey.Text = "Trial Version"

            ' Two DLL instances exist: DCSApp.RegDll is late-bound for use elsewhere, while the
            ' early-bound local RegDll is the one called below.
            DCSApp.RegDll = CreateObject("BizDllHw.Functions")
            Dim RegDll = New BizDllHw.Functions

            Dim strRegCodeF As String

            Dim strSQL As String

            If DCSApp.strDbPwd = "" Then DCSApp.strDbPwd = "DB_PASSWORD_PLACEHOLDER"

            MakeSureDefaultCompanyExists()

            If DCSApp.MyWorkingRole = WorkingRoles.SERVER_WITH_LIMITEDCLIENTS Then
                ' Keeps the server row's Softwaretype current, because clients compare against
                ' this column before registering.
                ot.Execute("UPDATE dcsstartup.dbo.tblCompany SET Softwaretype='" & Replace(DCSApp.SoftwareType, "'", "''") & "' WHERE CompanyID = 101")
            End If


            If DCSApp.MyWorkingRole = WorkingRoles.CLIENT_WITH_REGN Then
                If InStr(1, UCase(DCSApp.StrComputerName), UCase(CdKey)) = 0 Then
                    Dim ServerCode As String = ""
                End If


                ' ISNULL makes a null softwareType compare as PREMIUM against the client's type.
                con.Open("SELECT authcode,ISNULL(softwareType,'PREMIUM') AS SOFTWARETYPE,cdkey FROM dcsstartup.dbo.tblCompany   where companyID=101")
                If Not con.eof Then
                    If con("Softwaretype") <> DCSApp.SoftwareType Then
                        MsgBox("Software versions of server " + con("Softwaretype") + " and client " + DCSApp.SoftwareType & " not  matching. please check server and client verions", MsgBoxStyle.Critical)
                        End
                    End If

                    ' AuthCode is FULL only after a SERVER_WITH_LIMITEDCLIENTS install registers
                    ' successfully, as set further down; TRIAL or anything else makes a registered
                    ' client drop back to unregistered.
                    If con("Authcode") = "FULL" Then
                        DCSApp.serverCDKEY = con("CDKey")
                    Else

                        If DCSApp.BlnRegistered = True Then
                            MsgBox("Server not registered. hence client is working as unregistered even though client is registered", MsgBoxStyle.Exclamation)

                            DCSApp.BlnRegistered = False
                            Exit Sub
                        End If

                    End If
                End If

                If DCSApp.serverCDKEY <> "" Then
                    Dim fs As String = DCSApp.serverCDKEY
                    Dim id As String = ""
                    ' The prefix is taken only when the trimmed key is longer than 7 characters; a
                    ' shorter key leaves id empty and skips all three checks.
                    If Len(fs.Trim) > 7 Then
                        id = fs.Substring(0, 7)
                    End If


                    If id = "PANSERV" Then
                        If DCSApp.SoftwareType <> "PREMIUM" Then
                            MsgBox("Server Software version is PREMIUM and client software version is " + DCSApp.SoftwareType & " not matching. please set same versions for client and server ")
                            End
                        End If
                    End If
                    If id = "BANSERV" Then
                        If DCSApp.SoftwareType <> "BASIC" Then
                            MsgBox("Server Software version is BASIC and client software version is " + DCSApp.SoftwareType & " not matching. please set same versions for client and server ")
                            End
                        End If
                    End If
                    If id = "SANSERV" Then
                        If DCSApp.SoftwareType <> "STANDARD" Then
                            MsgBox("Server Software version is STANDARD and client software version is " + DCSApp.SoftwareType & " not matching. please set same versions for client and server ")
                            End
                        End If
                    End If

                End If

                ' blnTrialExpired is cleared on both outcomes, so a client without registration
                ' runs as trial, not expired.
                If ClientRegistrationProcess(CdKey, strLock) = True Then
                    DCSApp.BlnRegistered = True
                    DCSApp.blnTrialExpired = False
                    frmExplorer.lblCDKey.Text = DCSApp.serverCDKEY & "->" & DCSApp.CDKEY
                Else
                    frmExplorer.lblCDKey.Text = "Trial"
                    DCSApp.BlnRegistered = False
                    DCSApp.blnTrialExpired = False
                    Exit Sub
                End If
                Exit Sub
            End If


            ' With no lock supplied, the stored lock, key, expiry, AMC key and warning settings
            ' are loaded from row 101.
            If strLock = "" Then
                strSQL = "Select Lock,ActiveAMCKey,CDKEY,EXPIRY,WarningstartDate, BlockStartDate,WarningMessage, BlockMessage From dcsstartup.dbo.tblCompany WHERE CompanyID = 101"

                con.Open(strSQL)

                If con.eof = False Then
                    strLock = con("Lock")
                    If con("CDKEY") <> "" Then
                        frmExplorer.lblCDKey.Text = con("CDKEY")
                        CdKey = con("CDKEY")

                    End If
                    If con("EXPIRY") <> "" Then
                        ExpiryDate = con("EXPIRY")
                    End If

                    If con("ActiveAMCKey") <> "" Then
                        DCSApp.StrAMCKey = con("ActiveAMCKey")
                    End If


                    ' Concatenating with an empty string lets an empty or missing value fall back
                    ' to the default date.
                    If con("warningStartDate") & "" = "" Then
                        warningstartDate = CDate("01-Jan-2025")
                    Else
                        warningstartDate = CDate(con("warningStartDate"))
                    End If

                    If con("BlockStartDate") & "" = "" Then
                        DCSApp.BlockStartDate = CDate("01-Jan-2025")
                    Else
                        DCSApp.BlockStartDate = CDate(con("BlockStartDate"))
                    End If

                    ' Dates earlier than the floor in this check are treated as unset and replaced
                    ' by the default.
                    If warningstartDate < CDate("01-Jan-2000") Then
                        warningstartDate = CDate("01-Jan-2025")
                    End If

                    If DCSApp.BlockStartDate < CDate("01-Jan-2000") Then
                        DCSApp.BlockStartDate = CDate("01-Jan-2025")
                    End If

                    ' The block message is only stored here for later use, while the warning
                    ' message is shown on every run once AppDate reaches the warning date.
                    If DCSApp.AppDate >= DCSApp.BlockStartDate Then
                        DCSApp.BlockMessage = con("BlockMessage")
                    End If
                    If DCSApp.AppDate >= warningstartDate Then
                        MessageBox.Show(con("warningMessage"), "Warning Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                End If
            End If

            DCSApp.CDKEY = CdKey


            Dim id1 As String = CdKey
            Dim id2 As String = ""
            ' This test needs at least 9 characters. For example, a 9-character key starting
            ' AANCLNT stops at the next check, but a 7- or 8-character one reaches the Left test
            ' below and goes to ClientRegistrationProcess.
            If Len(id1.Trim) > 8 Then
                id2 = id1.Substring(0, 7)
            End If


            If id2 = "AANCLNT" Then
                MsgBox("you have used a client CD key to register server. registration aborted", MsgBoxStyle.Exclamation)
                DCSApp.BlnRegistered = False

                Exit Sub
            End If

            If Left(CdKey, 7) = "AANCLNT" Then
                ClientRegistrationProcess(CdKey, strLock)
                Exit Sub
            End If

            If DCSApp.MyWorkingRole = WorkingRoles.CLIENT_WITH_REGN Then
                ClientRegistrationProcess(CdKey, strLock)
                Exit Sub
            End If

            CdKey = UCase(CdKey)

            DCSApp.CDKEY = CdKey

            RegnDate = ValidateLicenseRegdate(CdKey, strLock)


            DCSApp.LockDate = ValidateLicense(CdKey, strLock, True)

            ' An earlier lock date is raised to AppDate, so it never falls behind the application
            ' date.
            If IsDate(DCSApp.LockDate) = True Then

                If DCSApp.AppDate > DCSApp.LockDate Then
                    DCSApp.LockDate = DCSApp.AppDate
                End If
            End If


            ' Whatever was computed above, LockDate holds this fixed string from here on, and that
            ' is the value passed to ProcessRegistration6 with its slashes removed.
            DCSApp.LockDate = "01/01/20"


            ' An empty key leaves the install unregistered without any lock comparison.
            If CdKey = "" Then
                Exit Sub
            End If

            If CdKey <> "" Then
                DCSApp.strRegCode = RegDll.GetSystemID(33, UCase(CdKey))
            End If

            ' Returns the expected lock string. The full string is kept in strRegCodeF for saving,
            ' and only its first 23 characters are compared.
            strSQL = RegDll.ProcessRegistration6("5550123456", DCSApp.strRegCode, 33, Replace(DCSApp.LockDate, "/", ""), UCase(Trim(CdKey)), Replace(RegnDate, "/", ""))

            ExpiryDate = ValidateLicense(CdKey, strLock, False)

            strRegCodeF = strSQL
            DCSApp.strAuthCode = strRegCodeF

            ' Substring throws if the result is shorter than 23 characters; the Catch below then
            ' shows the message and leaves the flags as they were.
            strSQL = strSQL.Substring(0, 23)

            ' Length above 22 guarantees the 23-character substring is valid. A 30-character
            ' stored lock is cut to its first 23 characters, matching how strSQL was cut.
            If strLock.Length > 22 Then
                strLock = strLock.Substring(0, 23)
            End If

            ' This call runs after strLock is truncated, and its ExpiryDate is the value saved
            ' below.
            ExpiryDate = ValidateLicense(CdKey, strLock, False)

            ' With 23 characters this tests the 22nd. A dash there exits before BlnRegistered is
            ' reset, so the flag keeps its earlier value.
            If Mid$(strSQL, Len(strSQL) - 1, 1) = "-" Then
                Exit Sub
            End If

            Dim lCount As Long = 0
            DCSApp.BlnRegistered = False

            If Trim(strLock) = Trim(strSQL) Then
                ' lCount is zero at this point, so Case 0 runs whenever the trimmed locks match.
                Dim strReason As Integer = lCount
                Select Case strReason
                    Case 0 'Success.

                        frmExplorer.lblCDKey.Text = CdKey
                        ' The full strRegCodeF is stored as Lock, so on the next run it is read
                        ' back, cut to 23 characters and compared again.
                        strSQL = "UPDATE dcsstartup.dbo.tblCompany SET Lock = '" & Replace(strRegCodeF, "'", "''") & "',EXPIRY='" & Replace(ExpiryDate, "'", "''") & "' WHERE CompanyID = 101"

                        If DCSApp.MyWorkingRole = WorkingRoles.SERVER_WITH_LIMITEDCLIENTS Then
                            ot.Execute("UPDATE dcsstartup.dbo.tblCompany SET AuthCode = 'FULL' WHERE CompanyID = 101")
                        Else
                            ot.Execute("UPDATE dcsstartup.dbo.tblCompany SET AuthCode = 'TRIAL' WHERE CompanyID = 101")
                        End If


                        con.Execute(strSQL)
                        ' A zero count only produces a message; BlnRegistered is still set to True
                        ' on the next line.
                        If con.RecordCount = 0 Then
                            MsgBox("Unable to save registration details", MsgBoxStyle.Exclamation)
                        End If

                        DCSApp.BlnRegistered = True
                End Select

            End If
            DCSApp.CDKEY = CdKey

            ' The label keeps "Trial Version" only if no stored key was loaded and no match
            ' occurred, so a key read from the database alone marks the install registered here.
            If frmExplorer.lblCDKey.Text <> "Trial Version" Then
                DCSApp.BlnRegistered = True
            End If

            ' On a server, a key prefix that disagrees with SoftwareType reverses the registration
            ' and restores the trial label.
            If DCSApp.blnServer = True Then
                If Left(CdKey, 7) = "PANSERV" Then
                    If DCSApp.SoftwareType <> "PREMIUM" Then
                        MsgBox("Premium Cdkey is installed but actual software version is " + DCSApp.SoftwareType + " !!! opps !!! it seems not matching. please set same versions of CD key and Software")
                        frmExplorer.lblCDKey.Text = "Trial Version"
                        DCSApp.BlnRegistered = False
                    End If
                End If
                If Left(CdKey, 7) = "BANSERV" Then
                    If DCSApp.SoftwareType <> "BASIC" Then
                        MsgBox("BASIC Cdkey is installed but actual software version is " + DCSApp.SoftwareType + " !!! opps !!! it seems not matching. please set same versions of CD key and Software")
                        frmExplorer.lblCDKey.Text = "Trial Version"
                        DCSApp.BlnRegistered = False
                    End If
                End If
                If Left(CdKey, 7) = "SANSERV" Then
                    If DCSApp.SoftwareType <> "STANDARD" Then
                        MsgBox("STANDARD Cdkey is installed but actual software version is " + DCSApp.SoftwareType + " !!! opps !!! it seems not matching. please set same versions of CD key and Software")
                        frmExplorer.lblCDKey.Text = "Trial Version"
                        DCSApp.BlnRegistered = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown as an information box, and every flag and label keeps whatever
            ' was set before the exception.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Ensures the columns this module reads exist and that company row 101 is present. On Error
    ''' Resume Next lets each ALTER that fails, for example on a column that already exists, be
    ''' skipped without stopping the rest.
    ''' </summary>
    Sub MakeSureDefaultCompanyExists()
        On Error Resume Next
        Dim con As New sqlControl
        Dim Ct As New sqlControl

        ' The row count is read before the ALTERs run and tested after them, deciding whether row
        ' 101 must be created.
        con.Open("Select * from dcsstartup.dbo.tblcompany where companyID=101")  'default cd key

        Ct.ShowExceptionAutomatically = False

        Ct.Execute("alter table dcsstartup.dbo.tblCompany add SoftwareTYpe varchar(50) ")
        Ct.Execute(" alter table tblCompanyMaster add SoftwareType varchar(50) ")

        Ct.Execute(" alter table tblCompanyMaster add CDKEY varchar(50) ")
        Ct.Execute("ALTER TABLE tblUserMaster ADD UserLedgerID numeric ")


        If con.RecordCount = 0 Then
            ' Rows with ID 0 or the default company code are removed first, so the insert does not
            ' leave a second row with the same code.
            Ct.Execute(" Delete from  dcsstartup.dbo.tblCompany  where CompanyID=0 or CompanyCode='IBizNexeraDemo'")
            Ct.Execute(" INSERT INTO dcsstartup.dbo.tblCompany (CompanyID, CompanyCode, CompanyName, Lock,Application,ApplicationID) VALUES (101, 'IBizNexeraDemo', 'IBizNexeraDemo', '0','Nexra',101)")
        End If

    End Sub

End Module
