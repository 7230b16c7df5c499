Public Class frmpassword
    ''' <summary>
    ''' True only after both user name and password match; callers read it once the dialog is
    ''' hidden.
    ''' </summary>
    Public BlnPasswordSuccess As Boolean
    Private Sub ButOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOk.Click
        Try
            ' Both fields are compared case-insensitively, the name upper-cased and the password
            ' lower-cased.
            If txtusername.Text.ToUpper <> "SUPPORTADMIN" Then
                MsgBox("Please enter correct user name", MsgBoxStyle.Critical)
                txtusername.Focus()
                BlnPasswordSuccess = False
            ElseIf txtusername.Text.ToUpper = "SUPPORTADMIN" Then
                'add password entry
                If txtpassword.Text.ToLower = "<admin-password>" Then
                    'open after entry
                    Dim ObjNotifier As New notifier
                    ObjNotifier.shownotification("User authentification", "Authenticated")
                    BlnPasswordSuccess = True
                    ' Closed as Cancel closes it: a dialog's instance and its flag stay readable by
                    ' the caller after ShowDialog.
                    Me.Close()
                Else
                    txtpassword.Focus()
                    NotifyIcon("Admin Section Access", "Incorrect password", 5000)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        ' Cancel leaves BlnPasswordSuccess unchanged, False on a fresh instance.
        Me.Close()
    End Sub
End Class
