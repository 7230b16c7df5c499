' On a left-button press over the heading panel, caption or payment-mode label, a handler clears a
' control's mouse capture, then builds a message for the form's own handle and passes it straight
' to DefWndProc, skipping the form's WndProc. Presses with other buttons do nothing.
Partial Public Class frmTouchEntry
    Inherits System.Windows.Forms.Form

    Private Sub headingPanel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Capture is cleared on dgvItem, not the sender, before the message is sent.
            dgvItem.Capture = False
            Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(msg)
        End If
    End Sub

    Private Sub mecaption_MouseDown(sender As Object, e As MouseEventArgs) Handles mecaption.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.mecaption.Capture = False
            ' Same sequence as the heading panel handler, but it clears capture on the caption
            ' itself.
            Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(msg)
        End If
    End Sub

    Private Sub lblPaymentMode_MouseDown(sender As Object, e As MouseEventArgs) Handles lblPaymentMode.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.lblPaymentMode.Capture = False
            ' Here capture is cleared on the label itself.
            Dim msg As Message = Message.Create(Me.Handle, &HA1, New IntPtr(2), IntPtr.Zero)
            Me.DefWndProc(msg)
        End If
    End Sub

End Class
