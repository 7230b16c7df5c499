''' <summary>
''' Lets the signed-in user replace their stored password. loadwindow must run first: it reads the
''' user's row from tblUsermaster into the shared rs connection and keeps the plain old password in
''' mOldPassword. btnSave_Click checks the typed values against that field, writes the encrypted new
''' password, and then refreshes mOldPassword. F5 anywhere on the form runs the same save, and Enter
''' or Tab in the confirm box gives an early mismatch warning.
''' </summary>
Public Class frmChangePassword
    Dim rs As New sqlControl
    ''' <summary>
    ''' Plain-text value that the Old Password box must match exactly. If no row is found it stays
    ''' Nothing, which VB string comparison treats as equal to an empty box.
    ''' </summary>
    Dim mOldPassword As String
    Dim MblnEditMode As Boolean
    Private Sub lblCategoryName_Click(sender As Object, e As EventArgs) Handles lblUserName.Click

    End Sub

    Private Sub LabelDCS1_Click(sender As Object, e As EventArgs) Handles lblNewPassword.Click

    End Sub

    Private Sub LabelDCS2_Click(sender As Object, e As EventArgs)

    End Sub
    Public Sub loadwindow(ByRef blnEditMode As Boolean, Optional RefId As Integer = 0)
        MblnEditMode = blnEditMode
        Try

            ' Val turns a non-numeric user id into 0, so the query then looks for userid 0.
            rs.Open("select UserName,PWD from tblUsermaster where userid=" & Val(DCSApp.strUserID))
            If Not rs.eof Then
                txtUsername.Text = rs("UserName")
                ' A stored value that is empty or "admin" in any case is not decrypted. For
                ' example, a stored "Admin" sets mOldPassword to "admin", so the user must type it
                ' in lower case.
                If rs("pwd").ToUpper = "" Or rs("pwd").ToUpper = "ADMIN" Then
                    mOldPassword = "admin"
                Else
                    mOldPassword = DecryptData(rs("PWD").ToString)
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ClearControl()
        Try
            txtOldPassword.Text = ""

            txtConfirmPassword.Text = ""

            txtNewPassword.Text = ""
            ' The success notice lives here because this routine is only called after a successful
            ' update. It shows for 5000 ms.
            NotifyIcon(My.Settings.MainProductName, "Successfully Updated The Password", 5000)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub TextBoxDCS3_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' Trim makes a whitespace-only entry count as empty, but the untrimmed text is what
            ' gets encrypted and saved.
            If Trim(txtNewPassword.Text.ToString) = "" Then
                If MsgBox("you are trying to set an empty password. Are you sure you want to continue ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    txtNewPassword.Focus()
                    Exit Sub
                End If
            End If
            ' This check comes before the confirm check, so a wrong old password is reported even
            ' when the new entries also differ.
            If mOldPassword <> txtOldPassword.Text.ToString Then
                MessageBox.Show("Old Password is Invalid")
                txtOldPassword.Focus()
                Exit Sub
            End If
            If txtConfirmPassword.Text <> txtNewPassword.Text Then
                MessageBox.Show("These Password Don't Match.Try Again")
                txtConfirmPassword.Focus()
                Exit Sub
            End If

            Dim pwd As String
            pwd = EncryptData(txtNewPassword.Text.ToString)
            Dim sqlString As String
            ' Single quotes are doubled so the encrypted text and the machine name stay inside
            ' their SQL literals. The date is written as day/abbreviated month/four-digit year,
            ' and the time in 24-hour format.
            sqlString = "Update tblUserMaster set PWD = '" + Replace(pwd, "'", "''") + "' , ID  = " & Val(DCSApp.strUserID) & ",SystemName ='" + Replace(DCSApp.StrComputerName, "'", "''") + "',LastUpdateDate ='" + Format(Now(), "dd/MMM/yyyy") + "' ,LastUpdateTime ='" + Format(Now(), "HH:mm:ss") + "' where UserID =" & Val(DCSApp.strUserID)
            rs.Execute(sqlString)
            ' Keeps later saves from this window checking against the password that was just
            ' replaced.
            mOldPassword = txtNewPassword.Text.ToString
            Call ClearControl()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Try
            ' The close confirmation appears only when a new password has been typed.
            If Trim(txtNewPassword.Text.ToString) <> "" Then
                If MsgBox("You Are About To Close The Window.Are You Sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub frmChangePassword_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If (e.KeyCode = Keys.F5) Then
            ' KeyEventArgs is passed as the EventArgs, so every save check and prompt runs as if
            ' the button had been clicked.
            btnSave_Click(Me, e)
            Exit Sub
        End If
    End Sub

    Private Sub frmChangePassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mylan As New mylanguage
        Try
            mylan.SetLanguageinForm(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtConfirmPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtConfirmPassword.KeyDown

        Try
            ' Uses a notifier instead of a modal box, so focus is not held in the confirm field.
            ' The blocking check still happens on save.
            If txtNewPassword.Text <> "" Then
                If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then

                    If txtConfirmPassword.Text <> txtNewPassword.Text Then
                        Dim notify As New notifier
                        notify.shownotification("Change Password", "These Password Don't Match.Try Again")
                    End If


                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
