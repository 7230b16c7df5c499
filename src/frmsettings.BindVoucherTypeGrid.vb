Partial Public Class frmsettings
    Inherits System.Windows.Forms.Form

    ''' <summary>Fills the voucher type grid of the Advanced tab once; bindstatus 1 marks it done.</summary>
    Private Sub bindgrid()
        fillVchtypegrid()
        bindstatus = 1
    End Sub

    ' The panel only lays out its controls; it has nothing of its own to paint.
    Private Sub TableLayoutPanel3_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel3.Paint
    End Sub

End Class
