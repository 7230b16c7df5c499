' Handles the registration form's CD key entry, authorization code entry and registration
' cancellation. As the CD key is typed, its first seven characters are checked against the working
' role and the selected software type, then mapped to an edition label. When the sixth
' authorization box is typed, the six boxes are joined into one dash-separated code, which is used
' with the CD key to fill the registration and expiry labels. Cancelling clears the stored
' registration in the startup database: on the server by resetting the company row, on a client by
' deleting that machine's row. Each handler shows any exception in a message box instead of
' letting it escape.
Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    Private Sub txtCdkey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCdkey.TextChanged
        Try
            ' The selected software type is read once here and compared with the key prefix
            ' further down.
            Dim step1 As String = GetSettings("SOFTWARETYPE")
            ' The label is cleared first, so early exits and unknown prefixes leave it blank.
            txtcdkeydisplay.Text = ""


            If Trim(txtCdkey.Text) = "" Then
                txtRegCode.Text = ""
            End If
            ' Keys shorter than eight characters stop here, which also keeps Substring(0, 7) from
            ' failing. Until then the generate button keeps whatever state it had.
            If txtCdkey.TextLength < 8 Then
                Exit Sub
            End If
            btnGenerateRegistrationcode.Enabled = VerifyAuthCode(txtCdkey.Text)
            Dim result = txtCdkey.Text
            ' For example, a key starting "SANSERV1..." gives A = "SANSERV", the seven-character
            ' prefix used by every check below.
            Dim A As String = result.Substring(0, 7).ToString
            ' A mismatch between the working role and the prefix only shows a notice; the key is
            ' kept.
            If DCSApp.MyWorkingRole = WorkingRoles.CLIENT_WITH_REGN Then
                If A = "PANSERV" Or A = "SANSERV" Or A = "BANSERV" Then
                    NotifyIcon("Registration", "CD key not matching with Software type", 5000)
                End If
            ElseIf DCSApp.MyWorkingRole = WorkingRoles.SERVER_WITH_LIMITEDCLIENTS Then
                If A = "AANCLNT" Then
                    NotifyIcon("Registration", "CD key not matching with Software type", 5000)
                End If
            End If

            ' A mismatch with the software type clears the key. Each type accepts only its own
            ' server prefix: BASIC keeps BANSERV, STANDARD keeps SANSERV, PREMIUM keeps PANSERV.
            ' Clearing raises this handler again with empty text, which clears txtRegCode and then
            ' exits at the length check.
            If step1 = "BASIC" Then
                If A = "PANSERV" Or A = "SANSERV" Then
                    NotifyIcon("Registration", "CDkey is not matching with version you have selected", 5000)
                    txtCdkey.Text = ""
                End If
            ElseIf step1 = "STANDARD" Then

                If A = "PANSERV" Or A = "BANSERV" Then
                    NotifyIcon("Registration", "CDkey is not matching with version you have selected", 5000)
                    txtCdkey.Text = ""
                End If
            ElseIf step1 = "PREMIUM" Then

                If A = "SANSERV" Or A = "BANSERV" Then
                    NotifyIcon("Registration", "CDkey is not matching with version you have selected", 5000)
                    txtCdkey.Text = ""
                End If
            End If


            Select Case A
                Case "BANSERV"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Base version Server"

                Case "SANSERV"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Standard version Server"
                Case "PANSERV"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Premium version Server"
                ' This case has no statement, so the display label stays empty.
                Case "FANCLNT"

                Case "AANCLNT"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Any version Client"
                Case "PDNMSLW"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Diamond New Central server lifetime Web(Cloud)"
                Case "SDNMSLW"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Diamond New Central server lifetime Web(Cloud)"
                Case "FDNMCLD"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Diamond New Central server lifetime DESKTOP Free"
                Case "BDNMCLD"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Diamond New Central server lifetime DESKTOP BASIC"
                Case "SDNMCLD"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Diamond New Central server lifetime DESKTOP STD"
                Case "PDNMCLD"
                    txtcdkeydisplay.Text = My.Settings.MainProductName + " " + My.Settings.SubCodeName + " Diamond New Central server lifetime DESKTOP PREMIUM"
                Case Else


                    txtcdkeydisplay.Text = ""


            End Select



        Catch ex As Exception

            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub
    Private Sub TxtAuthCode6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAuthCode6.TextChanged
        Try
            ' Only typing in the sixth box rebuilds the code; changes made while another control
            ' has focus are ignored.
            If Me.ActiveControl.Name <> TxtAuthCode6.Name Then
                Exit Sub
            End If
            txtAuthCode.Text = ""

            txtAuthCode.Text = TxtAuthCode1.Text + "-" + TxtAuthCode2.Text + "-" + TxtAuthCode3.Text + "-" + TxtAuthCode4.Text + "-" + TxtAuthCode5.Text + "-" + TxtAuthCode6.Text
            ' Once the last box holds six or more characters and is usable, focus jumps to the
            ' register button. `And` evaluates all three conditions.
            If Len(TxtAuthCode6.Text) >= 6 And TxtAuthCode6.Visible = True And TxtAuthCode6.Enabled = True Then
                btnRegister.Focus()

            End If
            ' Both labels are recomputed from the CD key and the joined code on every keystroke in
            ' the sixth box.
            lblRegDateDisplay.Text = ValidateLicenseRegdate(txtCdkey.Text, txtAuthCode.Text)
            lblExpiryDisplay.Text = ValidateLicense(txtCdkey.Text, txtAuthCode.Text, True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    Private Sub btnCancelRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelRegistration.Click
        Try
            ' The default text in the input box is not "CONFIRM", so accepting it unchanged, or
            ' pressing Cancel (which returns an empty string), takes the failure branch.
            Dim x As String = InputBox("This will cancel any registrations you made in this system. KIndly do not do this without the help of a Contoso technical support staff. THis may cause stop working of the software", "Cancel Registration", "write CONFIRM here in capital letters")
            If x = "CONFIRM" Then
                Dim sql As New sqlControl
                ' The server resets company 101 to empty key and number with AuthCode TRIAL. A
                ' client deletes only its own row, matched by computer name, with single quotes
                ' doubled so the SQL literal stays intact.
                If DCSApp.blnServer Then
                    sql.Execute("update [DCSStartup].[dbo].[tblCompany] set        [CDKEY]=''       ,[RegNo]=''       ,[AuthCode]='TRIAL'   where CompanyID =101")
                Else
                    sql.Execute("Delete from [DCSStartup].[dbo].[tblClientRegn]  where systemname='" + Replace(DCSApp.StrComputerName, "'", "''") + "'")
                End If
                MsgBox("DONE", MsgBoxStyle.Information)
            Else
                MsgBox("Cancellation Failed", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


End Class
