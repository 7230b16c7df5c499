' Runs the registration form: it spreads a six-part dashed authorisation code across six boxes,
' moves focus between them, and shows the license dates. It also looks up a CD key in the remote
' DCSONLINE database, stores this machine's hardware identifiers and the customer details against
' that key, and completes registration by calling btnRegister_Click. The online panel is centred
' and shown by btnOnlineRequest_Click, and BtnRegOnline_Click or BtnClose_Click hides it. Every
' handler catches exceptions and shows the message instead of letting them escape.
Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ActiveControl check limits focus moves to typing in this box, so text written by code
    ''' elsewhere does not move focus; five characters, such as "ABCDE", move focus to part 4.
    ''' </summary>
    Private Sub TxtAuthCode3_TextChanged(sender As Object, e As EventArgs) Handles TxtAuthCode3.TextChanged
        Try
            If Me.ActiveControl.Name <> TxtAuthCode3.Name Then Exit Sub
            If Len(TxtAuthCode3.Text) >= 5 And TxtAuthCode3.Visible And TxtAuthCode3.Enabled Then
                TxtAuthCode4.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    ''' <summary>
    ''' Same rule as the part 3 handler: five typed characters in part 2 move focus to part 3.
    ''' </summary>
    Private Sub TxtAuthCode2_TextChanged(sender As Object, e As EventArgs) Handles TxtAuthCode2.TextChanged
        Try
            If Me.ActiveControl.Name <> TxtAuthCode2.Name Then Exit Sub
            If Len(TxtAuthCode2.Text) >= 5 And TxtAuthCode2.Visible And TxtAuthCode2.Enabled Then
                TxtAuthCode3.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Part 1 rebuilds the combined code, expands a pasted dashed code, advances focus and
    ''' refreshes both license labels.
    ''' </summary>
    Private Sub TxtAuthCode1_TextChanged(sender As Object, e As EventArgs) Handles TxtAuthCode1.TextChanged
        Try
            If Me.ActiveControl.Name <> TxtAuthCode1.Name Then Exit Sub
            ' The combined code is the six parts joined with dashes; with only part 1 filled as
            ' "AAAAA" it reads "AAAAA-----".
            txtAuthCode.Text = TxtAuthCode1.Text & "-" & TxtAuthCode2.Text & "-" & TxtAuthCode3.Text & "-" & TxtAuthCode4.Text & "-" & TxtAuthCode5.Text & "-" & TxtAuthCode6.Text
            If InStr(1, TxtAuthCode1.Text, "-") > 0 Then
                ' Pasting "AAAAA-BBBBB-CCCCC-DDDDD-EEEEE-FFFFF" gives six parts, indices 0 to 5,
                ' one per box; a dashed paste with fewer than six parts throws on a missing index,
                ' and the catch shows the message.
                Dim ary() = Split(TxtAuthCode1.Text, "-")
                If UBound(ary) > 0 Then
                    TxtAuthCode1.Text = ary(0)
                    TxtAuthCode2.Text = ary(1)
                    TxtAuthCode3.Text = ary(2)
                    TxtAuthCode4.Text = ary(3)
                    TxtAuthCode5.Text = ary(4)
                    TxtAuthCode6.Text = ary(5)
                End If
            End If
            If Len(TxtAuthCode1.Text) >= 5 And TxtAuthCode1.Visible And TxtAuthCode1.Enabled Then
                TxtAuthCode2.Focus()
            End If
            ' Both labels are recalculated from the CD key and the combined code on each change
            ' typed into part 1.
            lblRegDateDisplay.Text = ValidateLicenseRegdate(Me.txtCdkey.Text, Me.txtAuthCode.Text)
            lblExpiryDisplay.Text = ValidateLicense(Me.txtCdkey.Text, Me.txtAuthCode.Text, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Only hides the panel; the entered details stay in their boxes.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.panelOnline.Visible = False
    End Sub

    ''' <summary>
    ''' The demo notice appears only while unregistered; the form closes either way.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Try
            If DCSApp.BlnRegistered = False Then MessageBox.Show("You can continue this application in Demo Version.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Each required field is checked in order, and the first empty one stops the handler with its
    ''' own prompt.
    ''' </summary>
    Private Sub BtnRegOnline_Click(sender As Object, e As EventArgs) Handles BtnRegOnline.Click
        Try
            If txtBusiness.Text = "" Then
                MsgBox("Enter Business Name", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If txtOwner.Text = "" Then
                MsgBox("Enter Owner Name", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If txtAddress.Text = "" Then
                MsgBox("Enter Adress ", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If txtLandline.Text = "" Then
                MsgBox("Enter landline ", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If txtEmailAddress.Text = "" Then
                MsgBox("Enter email ", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If txtMobile.Text = "" Then
                MsgBox("Enter mobile no", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim rs As New sqlControl("Data Source=" & My.Settings.ReportServerIP & ";Initial Catalog=DCSONLINE;User ID=sa;password=YOUR_PASSWORD")


            Dim BlnRegister As Boolean = False
            ' Single quotes in the CD key are doubled so the key stays one SQL string literal.
            rs.Open("Select " & ReplaceRetr("AuthCode") & " as AuthCode from tblClientDetails  where CDKey='" & Replace(txtCdkey.Text, "'", "''") & "'")
            If Not rs.eof Then
                ' An existing non-empty code means the key was already registered: the code is
                ' loaded into the boxes and the user is asked to press Register, and no new record
                ' is written.
                If Trim(rs("AuthCode")) = "" Then
                    BlnRegister = False
                Else
                    BlnRegister = True
                    txtAuthCode.Text = rs("AuthCode")
                    Dim arr = Split(rs("AuthCode"), "-")
                    TxtAuthCode1.Text = arr(0)
                    TxtAuthCode2.Text = arr(1)
                    TxtAuthCode3.Text = arr(2)
                    TxtAuthCode4.Text = arr(3)
                    TxtAuthCode5.Text = arr(4)
                    TxtAuthCode6.Text = arr(5)
                    MessageBox.Show("Please Click Register Button to register", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' No matching row ends the whole application through End, not just this form.
                MessageBox.Show("Please obtain correct CD key to register. Software will get bocked if you try with random CD Keys", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If


            Dim expDate As String
            ' The fixed expiry "01/01/20" reaches the registration call as "010120" once slashes
            ' are removed.
            expDate = "01/01/20"
            If BlnRegister = False Then
                DCSApp.RegDll = CreateObject("BizDllHw.Functions")
                ' The "/" in the format is the culture's date separator; the Replace below strips
                ' it only where that separator is "-".
                Dim regDate As String = DCSApp.AppDate.ToString("dd/MM/yy")
                ' The key is generated from the trimmed registration code, the expiry, the trimmed
                ' upper-case CD key and the registration date.
                Dim strKey As String = DCSApp.RegDll.ProcessRegistration6("5550100000", Trim(txtRegCode.Text), CInt(Val(33)), Replace(expDate, "/", ""), Trim(UCase(txtCdkey.Text)), Replace(regDate, "-", ""))
                Dim warning As String = "Customer regn By " & DCSApp.StrComputerName
                Dim f As New BizDllHw.Functions
                Dim HDDmodel As String = f.CpuId()
                ' The processor value is cut to its first 10 characters; a shorter value throws,
                ' and the catch reports it.
                Dim CPUSerial As String = HDDmodel.Substring(0, 10)
                ' Values passed through Replace are quoted in this SQL text, while ReplaceSave
                ' values appear unquoted, so ReplaceSave must supply its own quoting; the business
                ' name fills both CustCode and OrganisationName, and the status becomes 'WAITING
                ' FOR AUTHORISATION'.
                rs.Execute("  update tblClientDetails set HDDSerial='" & Replace(f.GetHDDSerial(), "'", "''") & "' , HDDModel='" & Replace(f.GetHDDModelNo(), "'", "''") & "', HDDFirmware='" & Replace(f.GetHDDfirmware(), "'", "''") & "', MBserial='" & Replace(f.MbSerialNumber(), "'", "''") & "', ProcessorSerial='" & Replace(CPUSerial, "'", "''") & "',  WarningNote='" & Replace(warning, "'", "''") & "', ComputerName='" & Replace(DCSApp.StrComputerName, "'", "''") & "',CustCode=" & ReplaceSave(txtBusiness.Text, "'", "''") & ", OrganisationName=" & ReplaceSave(txtBusiness.Text, "'", "''") & ", CustName=" & ReplaceSave(txtOwner.Text, "'", "''") & ", address=" & ReplaceSave(txtAddress.Text, "'", "''") & ", Phone=" & ReplaceSave(txtLandline.Text, "'", "''") & ", InstallationDate='" & DCSApp.AppDate & "', AuthCode=" & ReplaceSave(strKey, "'", "''") & ", RegCode=" & ReplaceSave(txtRegCode.Text, "'", "''") & ", emailID=" & ReplaceSave(txtEmailAddress.Text, "'", "''") & ", MobileNo=" & ReplaceSave(txtMobile.Text, "'", "''") & ", PurchaseDate='" & DCSApp.AppDate & "',Status='WAITING FOR AUTHORISATION',serverCDkey='" & Replace(DCSApp.serverCDKEY, "'", "''") & "'  where CDKey='" & Replace(Trim(txtCdkey.Text), "'", "''") & "' ")

                ' Only when the update reports affected rows is the new key split into the boxes
                ' and registration completed by btnRegister_Click with this click's sender and
                ' arguments.
                If rs.RecordCount > 0 Then
                    txtAuthCode.Text = strKey
                    Dim arr = Split(strKey, "-")


                    TxtAuthCode1.Text = arr(0)
                    TxtAuthCode2.Text = arr(1)
                    TxtAuthCode3.Text = arr(2)
                    TxtAuthCode4.Text = arr(3)
                    TxtAuthCode5.Text = arr(4)
                    TxtAuthCode6.Text = arr(5)


                    btnRegister_Click(sender, e)

                End If
            End If
            ' The panel is hidden after both the existing-code path and the new-registration path.
            Me.panelOnline.Visible = False


            rs = Nothing
            rs = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub btnOnlineRequest_Click(sender As Object, e As EventArgs) Handles btnOnlineRequest.Click
        Try
            ' Centring: a form 800 wide and a panel 300 wide give Left = 250; odd differences are
            ' rounded when the Double is stored.
            panelOnline.Left = (Me.Width - panelOnline.Width) / 2
            panelOnline.Top = (Me.Height - panelOnline.Height) / 2
            ' The panel is shown before the connection check, so it stays visible when that check
            ' exits.
            panelOnline.Visible = True
            panelOnline.BackColor = My.Settings.MyContrastColor
            If Not IsConnectionAvailable() Then
                MessageBox.Show("Internet connection is not Available.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' A mobile number is required before any database lookup.
            If Trim(txtMobile.Text) = "" Then
                txtMobile.Focus()
                MessageBox.Show("Please provide Mobile Number.", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim rsOnline As New sqlControl("Data Source=" & My.Settings.ReportServerIP & ";Initial Catalog=DCSONLINE;User ID=sa;password=YOUR_PASSWORD")
            Dim rsCompare As New sqlControl()


            ' The inner join returns the client only when its DealerID matches a dealer row.
            rsOnline.Open("SELECT  " & ReplaceRetr("Custcode") & " as CustCode," & ReplaceRetr("OrganisationName") & " as OrganisationName," & ReplaceRetr("CustName") & " as CustName," & ReplaceRetr("Address") & " as Address," & ReplaceRetr("Phone") & " as Phone," & ReplaceRetr("tblClientDetails.emailID") & " as emailID," & ReplaceRetr("MobileNo") & " as MobileNo FROM  tblClientDetails INNER JOIN tblDealer ON tblClientDetails.DealerID = tblDealer.DealerID  where CDKey='" & Replace(txtCdkey.Text, "'", "''") & "'")
            Dim f As New BizDllHw.Functions


            Me.panelOnline.Visible = True
            ' blnfound becomes True if any one of the four hardware fields differs from this
            ' machine's value.
            Dim blnfound As Boolean = False
            If Not rsCompare.eof Then
                If rs("HDDSerial") <> f.GetHDDSerial6() Then
                    blnfound = True
                End If
                If rs("HDDModel") <> f.GetHDDModelNo6() Then
                    blnfound = True
                End If
                If rs("HDDFirmware") <> f.GetHDDfirmware6() Then
                    blnfound = True
                End If
                If rs("MBserial") <> f.MbSerialNumber6() Then
                    blnfound = True
                End If

                ' A non-empty Tag holds a mobile number the typed one must equal before details
                ' are filled.
                If Trim(txtMobile.Tag) <> "" Then
                    If Trim(txtMobile.Text) <> Trim(txtMobile.Tag) Then
                        MessageBox.Show("The mobile Number does not match. We can't register it online", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                End If
                ' With every hardware field matching, the stored details fill the form and the
                ' customer code goes into txtBusiness.Tag; any mismatch shows the organisation
                ' name and stops.
                If blnfound = False Then
                    txtBusiness.Tag = rsCompare("Custcode")
                    txtBusiness.Text = rsCompare("OrganisationName")
                    txtOwner.Text = rsCompare("CustName")
                    txtAddress.Text = rsCompare("Address")
                    txtLandline.Text = rsCompare("Phone")
                    txtAuthCode.Text = rsCompare("AuthCode")
                    txtEmailAddress.Text = rsCompare("emailID")
                    txtMobile.Text = rsCompare("MobileNo")
                Else
                    MessageBox.Show("This CD Key is used in another system for [" + rsCompare("OrganisationName") + " ]. You can't Proceed now", My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


End Class
