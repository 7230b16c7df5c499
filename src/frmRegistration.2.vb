' Turns an entered CD key into a registration code: the button handler checks both key fields,
' asks a hardware helper for a system-derived code, shows it, copies it to the clipboard and then
' restores the button.
Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    Private Sub btnGenerateRegistrationcode_Click(sender As Object, e As EventArgs) Handles btnGenerateRegistrationcode.Click
        Try
            ' Both fields must be non-empty; an empty txtcdkeydisplay is reported as an invalid
            ' key format.
            If txtCdkey.Text = "" Then
                MsgBox("Enter CDKey", MsgBoxStyle.Critical)
                Exit Sub
            End If

            If txtcdkeydisplay.Text = "" Then
                MsgBox("Enter valid CDKey format", MsgBoxStyle.Critical)
                Exit Sub

            End If


            ' Busy state is shown before the helper call and undone once the code is copied.
            Cursor = Cursors.WaitCursor
            btnGenerateRegistrationcode.Enabled = False
            btnGenerateRegistrationcode.Text = "Generating Registration Code.... "
            txtRegCode.Visible = True
            Dim hw As New BizDllHw.Functions
            txtRegCode.Text = CStr(hw.GetSystemID(33, txtCdkey.Text))
            ' Copies the displayed text, so the clipboard matches exactly what the user sees.
            Clipboard.SetText(txtRegCode.Text)
            btnGenerateRegistrationcode.Text = "Generate Registration Code for licence Key"
            btnGenerateRegistrationcode.Enabled = True
            Cursor = Cursors.Default
            MsgBox("Registration code copied to clipboard.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' Any exception is shown as an information box titled with the product name setting.
            MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
