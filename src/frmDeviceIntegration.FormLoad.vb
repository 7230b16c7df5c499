' When the form loads, it sets its language and window style, then runs FillControls before
' disablecontrol.
Partial Public Class frmDeviceIntegration
    Inherits System.Windows.Forms.Form

    Private Sub frmDeviceIntegration_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim mysettings As New mylanguage
        Try
            mysettings.SetLanguageinForm(Me)
        Catch ex As Exception
            ' A language error is only shown; styling and control setup still run afterwards.
            MsgBox(ex.Message)
        End Try
        Dim mystyle As New WindowStyles
        mystyle.changewindowColor(Me)
        FillControls()
        disablecontrol()
    End Sub
End Class
