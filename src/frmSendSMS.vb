''' <summary>
''' Shows the given URL in a label and loads it in the embedded browser; the dispose button, Escape
''' or Enter closes the form by disposing it.
''' </summary>
Public Class frmSendSMS

    Public Sub SendSMS(ByVal URLString As String)
        lblUrl.Text = URLString
        ' Navigate starts the page load and returns before the page has loaded.
        WebBrowser1.Navigate(URLString)
    End Sub

    Private Sub btnLock_Click(sender As Object, e As EventArgs) Handles btnDispose.Click

        Me.Dispose()

    End Sub

    Private Sub frmSendSMS_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then
            Me.Dispose()
        End If
    End Sub
End Class
