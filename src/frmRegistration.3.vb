' Handles product registration on this form: it checks the shape of a CD key, stores the key,
' authentication code and hardware identifiers once registration succeeds, and fills the form from
' stored data. LoadWindow picks a client or company table by working role, loads the CD key and
' authentication code, splits the code over six boxes and shows the registration and expiry dates.
' btnRegister_Click checks input, calls ValidateLicense and then ProcessRegistration, and writes
' database rows and a registration document only when DCSApp.BlnRegistered is true. Two
' TextChanged handlers move focus along the authentication code boxes while the user types.
Imports System.Math
Imports BizDllHw
Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks only the shape of a key and returns True when every check passes. The text box must
    ''' hold at least 8 characters, and the rest of the checks run on the CdKey argument. Example:
    ''' "ABCDEFG12-3456" has a dash, Val gives 0, the parts "ABCDEFG12" (9 characters) and "3456" (4
    ''' digits) pass, "ABCDEFG" is not numeric and "12" is, so the result is True.
    ''' </summary>
    Public Function VerifyAuthCode(ByVal CdKey As String) As Boolean
        Dim blnRet As Boolean = False
        Try
            ' The result starts as True, and each check that fails sets it to False. Apart from
            ' the missing-dash case, checking carries on after a failure.
            blnRet = True
            If txtCdkey.TextLength >= 8 Then
                Dim cdStr As String = txtCdkey.Text
                ' The prefix is taken from the text box, not from the CdKey argument.
                Dim Prefix As String = cdStr.Substring(0, 7)
                Select Case Prefix
                    Case "FANSERV"
                    Case "BANSERV"
                    Case "SANSERV"
                    Case "PANSERV"
                    Case "AANCLNT"
                    Case "PDNMSLW"
                    Case "FDNMCLD" '2015-01-01
                    Case "BDNMCLD" '2015-01-01
                    Case "SDNMCLD" '2015-01-01
                    Case "PDNMCLD" '2015-01-01
                    Case "FDNFSLD" '2015-01-01
                    Case "BDNFSLD" '2015-01-01
                    Case "SDNFSLD" '2015-01-01
                    Case "PDNFSLD" '2015-01-01
                    Case "NDNSSLD" '2015-01-01
                    Case "NDNMCLL" '2015-01-01
                    Case "NDNMCLW" '2015-01-01
                    Case "NDNFCLD" '2015-01-01
                    Case "NDNMLLW" '2015-01-01
                    Case "NPNMSLL" '2015-01-01
                    Case "NPNMCLL" '2015-01-01
                    Case "NPNMLLW" '2015-01-01
                    Case Else
                        blnRet = True
                End Select

                ' A key with no dash returns False at once.
                If InStr(1, CdKey, "-") = 0 Then
                    blnRet = False
                    GoTo lnExit
                End If

                ' Val reads the leading digits, so a key that starts with a number, such as
                ' "12AB-3456", gives 12 and is rejected.
                If Val(CdKey) > 0 Then
                    blnRet = False
                End If
                Dim MainString() As String = Split(CdKey, "-")
                ' UBound is 0 when the split yields a single part, and that fails the check.
                If UBound(MainString) < 1 Then
                    blnRet = False
                Else
                    If Len(MainString(0)) < 9 Then
                        blnRet = False
                    End If

                    If Len(MainString(1)) < 4 Then
                        blnRet = False
                    End If

                    Dim StrTypeOfLicence As String = MainString(0)
                    Dim PREFIXmain As String = StrTypeOfLicence.Substring(0, 7)
                    If IsNumeric(PREFIXmain) Then
                        blnRet = False
                    End If

                    ' Characters 8 and 9 of the first part must be digits.
                    If Not IsNumeric(Mid(MainString(0), 8, 2)) Then
                        blnRet = False
                    End If

                    If Not IsNumeric(MainString(1)) Then
                        blnRet = False
                    End If
                End If

            Else
                blnRet = False
            End If
        Catch ex As Exception
            ' An exception shows its message, and the function returns whatever blnRet held at
            ' that point.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
lnExit:
        Return blnRet
    End Function

    ''' <summary>
    ''' Needs the new-entry permission. Empty or badly formed input returns before any licence
    ''' processing starts, and the button stays disabled with a wait cursor until processing ends.
    ''' </summary>
    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        If Not CheckUserPermission(UserActivity.new_Entry, "Register Application", False, "") Then Exit Sub
        Dim RegnDll As New BizDllHw.Functions
        Dim stRegDate As String
        Try
            If txtAuthCode.Text = "" Then
                MsgBox("Enter the Authentication Code. provided to you.", MsgBoxStyle.Information)
                If txtRegCode.Enabled = True And txtRegCode.Visible = True Then
                    txtRegCode.Focus()
                End If
                Exit Sub
            End If

            If txtCdkey.Text = "" Then
                MsgBox("Please Enter CD Key. Cd Key is located in the CD Cover", MsgBoxStyle.Information)
                Exit Sub
            End If

            If InStr(1, txtCdkey.Text, "-") = 0 Then
                MsgBox("Invalid CD Key.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Same leading-number rule as in VerifyAuthCode: a key that starts with digits is
            ' refused.
            If Val(txtCdkey.Text) > 0 Then
                MsgBox("Invalid CD Key.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' ValidateLicense's result is kept in the label's Tag and passed to
            ' ProcessRegistration. Afterwards the Tag is read back and shown as the expiry.
            lblLicenceType.Tag = ValidateLicense(txtCdkey.Text, txtAuthCode.Text, False)
            btnRegister.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            btnRegister.Text = "Software licence is processing ...."
            ProcessRegistration(txtAuthCode.Text, False, Me.txtCdkey.Text.ToUpper, lblLicenceType.Tag, stRegDate)
            Dim stRegExpiry As String = lblLicenceType.Tag
            lblRegDateDisplay.Text = stRegDate
            lblExpiryDisplay.Text = stRegExpiry
            'Check Registration Valid

            'Creating registration info notepad

            If DCSApp.BlnRegistered Then
                ' The company row's CD key is updated only for roles other than CLIENT_WITH_REGN.
                ' Quotes are doubled so the text stays inside the SQL literal.
                If DCSApp.MyWorkingRole <> WorkingRoles.CLIENT_WITH_REGN Then
                    Cn.Execute("update dcsStartup.dbo.[tblCompany] set CDKEY='" & Replace(Trim(txtCdkey.Text), "'", "''") & "' WHERE CompanyID = 101")
                End If


                Dim strCpuId As String = RegnDll.CpuId
                Dim strCpuPart As Char = strCpuId.Substring(0, 10)
                Dim strCpuSerialNo As String = ""
                Dim strHDDserialNo6 As String = RegnDll.GetHDDSerial6
                Dim strHDDModel As String = RegnDll.GetHDDModelNo6
                Dim strHDDfirmware As String = RegnDll.GetHDDfirmware6
                Dim strMBserialNo As String = RegnDll.MbSerialNumber6

                ' Records the key, the codes and the hardware identifiers read from the BizDllHw
                ' functions, doubling quotes in each value.
                Cn.Execute("insert into tblRegnDetails (CDKEY , RegnCode, AuthCode, HDDSerialNo, HDDModelNo, HDDfirmWare, MBserialNo, CPUSerialNo) values ('" & Replace(txtCdkey.Text, "'", "''") & "','" & Replace(txtRegCode.Text, "'", "''") & "','" & Replace(txtAuthCode.Text, "'", "''") & "','" & Replace(strHDDserialNo6, "'", "''") & "','" & Replace(strHDDModel, "'", "''") & "','" & Replace(strHDDfirmware, "'", "''") & "','" & Replace(strMBserialNo, "'", "''") & "','" & Replace(strCpuPart, "'", "''") & "') ")


                ' Builds the registration sheet text. Hours and minutes are written without
                ' padding, so 9:05 appears as 9:5.
                Dim strContent As String = My.Settings.MainProductName & " " & My.Settings.ProductDescription & " Registration form" & vbNewLine & _
             "==================" & vbNewLine & "Thank you for choosing " & My.Settings.MainProductName & " " & My.Settings.ProductDescription & _
             ", you are now a registered user." & vbNewLine & " Please note these details for future reference" & vbNewLine & vbNewLine & "CD Key : " & txtCdkey.Text & vbNewLine + vbNewLine & _
             "Registration Code : " & txtRegCode.Text & vbNewLine & vbNewLine & "Authentication Code : " & TxtAuthCode1.Text + "-" + TxtAuthCode2.Text + "-" + TxtAuthCode3.Text + "-" + TxtAuthCode4.Text + "-" + TxtAuthCode5.Text + "-" + TxtAuthCode6.Text & vbNewLine & vbNewLine & Now.Date.Date.ToString & "  " & Now.TimeOfDay.Hours.ToString & ":" & Now.TimeOfDay.Minutes.ToString & vbNewLine & vbNewLine & vbNewLine & " Take two printouts of this Registration Form, Keep the first printout with you and handover the second one to your dealer." & vbNewLine & " Details of this form will be validated by vender or persons authorized by vender in case of a technical support." & vbNewLine & " Failure to produce this information will cancel the registration and technical support." & vbNewLine & vbNewLine & " We advice you to make sure the Bill is received from your dealer and you have purchased a genuine copy of ZensaNo ® . All our software comes with hologram written 'ORIGINAL', CDKey, PackID and MRP (barCoded). Please contact us immediately if you have received a pirated copy of ZensaNo ® "
                Dim SaveFile As New ClsFileOperation

                SaveFile.FileOperation(Application.StartupPath & "\Resources\RegInfo.Doc", False, strContent, False)

            End If
            ' The notification is shown whether or not BlnRegistered became true.
            NotifyIcon("Registration", "Software Registered successfully.", 5000)

            btnRegister.Enabled = True
            Me.Cursor = Cursors.Default
            btnRegister.Text = "&Register/ Activate Product"
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a SQL fragment that calls dbo.Pack_Send with a fixed key and Expression as a quoted
    ''' N-less string literal, so the caller can place it in a larger statement.
    ''' </summary>
    Public Function ReplaceSave(ByVal Expression As String, ByVal FindString As String, ByVal ReplaceString As String)
        Return " dbo.Pack_Send(N'PACK_KEY_PLACEHOLDER', '" & Replace(Expression, "'", "''") & "') "
    End Function

    ''' <summary>
    ''' Unlike ReplaceSave, Expression goes in without surrounding quotes, so it is read as a SQL
    ''' expression such as a column name. Single quotes in it are still doubled.
    ''' </summary>
    Public Function ReplaceRetr(ByVal Expression As String)
        Return " dbo.Pack_Receive(N'PACK_KEY_PLACEHOLDER', " & Replace(Expression, "'", "''") & ") "
    End Function

    ''' <summary>
    ''' Fills the form from stored registration data. The table depends on whether the role is
    ''' CLIENT_WITH_REGN, which reads by client ID and computer name, or otherwise, which reads
    ''' company 101.
    ''' </summary>
    Public Sub LoadWindow(Optional ByVal blnEditMode As Boolean = False)
        panelOnline.Visible = False
        Dim strSQL As String = ""
        txtRegCode.Text = DCSApp.strRegCode
        Dim cnRead As New sqlControl

        Dim blnClientWithRegn As Boolean = DCSApp.MyWorkingRole = WorkingRoles.CLIENT_WITH_REGN
        If blnClientWithRegn Then
            strSQL = "Select * From dcsstartup.dbo.tblClientRegn WHERE ClientID='" & Replace(DCSApp.ClientID, "'", "''") & "' and SystemName='" & Replace(DCSApp.StrComputerName, "'", "''") & "'"
            cnRead.Open(strSQL)
            If cnRead.eof = False Then
                txtCdkey.Text = cnRead("CdKey") & ""
            End If

            If txtCdkey.Text <> "" Then
                If DCSApp.BlnRegistered Then
                    ' strSQL is reused here to hold a value from GETSYSTEMid, and the CD key shown
                    ' is replaced with GETSYSTEMid's result for it.
                    strSQL = DCSApp.RegDll.GETSYSTEMid(33, DCSApp.strRegCode)
                    txtCdkey.Text = DCSApp.RegDll.GETSYSTEMid(33, txtCdkey.Text)
                End If
            End If

            If cnRead.eof = False Then
                ' Both branches put the stored AUTHCODE into the box, because the first is taken
                ' only when the two values are equal. If the block above was skipped, strSQL still
                ' holds the query text.
                If strSQL = cnRead("AUTHCODE") Then
                    txtAuthCode.Text = strSQL
                Else
                    txtAuthCode.Text = cnRead("AUTHCODE")
                End If
            End If
        Else

            strSQL = "Select CDKEY,Lock,ActiveAMCKey,AMCExpirydate,AMCregCode,AMCAuthCode From dcsstartup.dbo.tblCompany WHERE CompanyID = 101"
            cnRead.Open(strSQL)
            If cnRead.eof = False Then
                txtCdkey.Enabled = True
                txtCdkey.Text = cnRead("CdKey") & ""
            End If

            If Trim(txtCdkey.Text) <> "" Then
                If DCSApp.BlnRegistered Then
                    strSQL = DCSApp.RegDll.GETSYSTEMid(33, DCSApp.strRegCode)
                    txtCdkey.Text = DCSApp.RegDll.GETSYSTEMid(33, txtCdkey.Text)
                End If
            End If

            If cnRead.eof = False Then
                ' Same comparison as the client branch, using the Lock column as the stored
                ' authentication code.
                If strSQL = cnRead("Lock") Then
                    txtAuthCode.Text = strSQL
                Else
                    txtAuthCode.Text = cnRead("Lock")
                End If
            End If
        End If


        TxtAuthCode1.Enabled = True
        TxtAuthCode2.Enabled = True
        TxtAuthCode3.Enabled = True
        TxtAuthCode4.Enabled = True
        TxtAuthCode5.Enabled = True
        TxtAuthCode6.Enabled = True
        ' A stored "0" counts as no code and clears all the boxes.
        If txtAuthCode.Text = "0" Then
            txtAuthCode.Text = ""
            TxtAuthCode1.Text = ""
            TxtAuthCode2.Text = ""
            TxtAuthCode3.Text = ""
            TxtAuthCode4.Text = ""
            TxtAuthCode5.Text = ""
            TxtAuthCode6.Text = ""
        End If
        ' When a dash is present, at least six parts are expected. For example, "A-B-C-D-E-F"
        ' gives UBound 5 and fills all six boxes.
        Dim MainString As String() = Split(txtAuthCode.Text, "-")
        If UBound(MainString) > 0 Then
            TxtAuthCode1.Text = MainString(0) & ""
            TxtAuthCode2.Text = MainString(1) & ""
            TxtAuthCode3.Text = MainString(2) & ""
            TxtAuthCode4.Text = MainString(3) & ""
            TxtAuthCode5.Text = MainString(4) & ""
            TxtAuthCode6.Text = MainString(5) & ""
        End If


        ' Both labels are worked out again from the loaded key and code. ValidateLicense is called
        ' here with True, while btnRegister_Click passes False.
        lblRegDateDisplay.Text = ValidateLicenseRegdate(txtCdkey.Text, txtAuthCode.Text)


        lblExpiryDisplay.Text = ValidateLicense(txtCdkey.Text, txtAuthCode.Text, True)
        txtRegCode.Visible = DCSApp.BlnRegistered
        txtRegCode.Visible = DCSApp.BlnRegistered
        cnRead = Nothing
    End Sub

    ''' <summary>
    ''' A failure in the language setup is reported, and loading still goes on to apply colours and
    ''' the banner.
    ''' </summary>
    Private Sub frmRegistration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objLanguage As New mylanguage
        Try
            objLanguage.SetLanguageinForm(Me)
            lblSWName.Text = My.Settings.MainProductName & " " & My.Settings.SubCodeName

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Dim WindowStyle As New WindowStyles
        WindowStyle.changewindowColor(Me)

        lblBanner.Text = "Register " & DCSApp.StrproductName
        lblStep1.BackColor = My.Settings.MyContrastColor
        lblStep2.BackColor = My.Settings.MyContrastColor
        lblStep3.BackColor = My.Settings.MyContrastColor
        lblStep4.BackColor = My.Settings.MyContrastColor
        lblStep5.BackColor = My.Settings.MyContrastColor


    End Sub

    Private Sub TxtAuthCode5_TextChanged(sender As Object, e As EventArgs) Handles TxtAuthCode5.TextChanged
        Try
            ' Focus moves on only while the user is typing in this box, so text set from code, as
            ' in LoadWindow, does not move focus. If ActiveControl is Nothing, the exception is
            ' caught and its message shown.
            If ActiveControl.Name <> TxtAuthCode5.Name Then Exit Sub
            ' Box 5 advances to box 6 after 6 characters.
            If Len(TxtAuthCode5.Text) >= 6 And TxtAuthCode5.Visible = True And TxtAuthCode5.Enabled = True Then
                TxtAuthCode6.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub TxtAuthCode4_TextChanged(sender As Object, e As EventArgs) Handles TxtAuthCode4.TextChanged
        Try
            If ActiveControl.Name <> TxtAuthCode4.Name Then Exit Sub
            ' Box 4 advances to box 5 after 5 characters, and only while the box is visible and
            ' enabled.
            If Len(TxtAuthCode4.Text) >= 5 And TxtAuthCode4.Visible = True And TxtAuthCode4.Enabled = True Then
                TxtAuthCode5.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

End Class
